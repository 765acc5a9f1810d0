''' <summary>
''' Defines value-type records shaped for XML serialization of content. CONTENT is the root and
''' holds arrays of VERSION, ContentHeader (written as CONTENTRECORD), IMAGE and BINARYFILE, and
''' each VERSION carries its own SCHEDULE and IMAGE arrays. XmlSerializer writes every public field
''' and public read-write property, so private fields reach the XML only through a property and
''' under its name, while public fields appear under their XmlElement name or their own name. Being
''' structures, they copy on assignment, but array elements can be edited in place, as in
''' content.m_version(0).VersionID = 5.
''' </summary>
Public Class ContentSchema

    ''' <summary>
    ''' The five private integers are written under their property names (ContentID, OwnerTypeID,
    ''' OwnerID, AreaID, LocaleID). Having no Serializable attribute, the structure is rejected by
    ''' runtime binary serialization, which XML serialization does not need.
    ''' </summary>
    Public Structure ContentHeader
        Private m_contentID As Integer
        ''' <summary>
        ''' Being public and tagged, this value is written as UserControlID, and because the
        ''' ControlID property is public too, it is written again as ControlID; on reading back,
        ''' whichever of the two elements comes later sets the field.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="UserControlID")> Public m_userControlID As String
        Private m_ownerType As Integer
        Private m_owner As Integer
        Private m_area As Integer
        Private m_locale As Integer

        Public Property ContentID() As Integer
            Get
                Return m_contentID
            End Get
            Set(ByVal Value As Integer)
                m_contentID = Value
            End Set
        End Property

        Public Property ControlID() As String
            Get
                Return m_userControlID
            End Get
            Set(ByVal Value As String)
                m_userControlID = Value
            End Set
        End Property

        Public Property OwnerTypeID() As Integer
            Get
                Return m_ownerType
            End Get
            Set(ByVal Value As Integer)
                m_ownerType = Value
            End Set
        End Property

        Public Property OwnerID() As Integer
            Get
                Return m_owner
            End Get
            Set(ByVal Value As Integer)
                m_owner = Value
            End Set
        End Property

        Public Property AreaID() As Integer
            Get
                Return m_area
            End Get
            Set(ByVal Value As Integer)
                m_area = Value
            End Set
        End Property

        Public Property LocaleID() As Integer
            Get
                Return m_locale
            End Get
            Set(ByVal Value As Integer)
                m_locale = Value
            End Set
        End Property

    End Structure


    ''' <summary>
    ''' Serializable, so binary serialization keeps every field, including the private audit fields;
    ''' XML serialization keeps only the five public properties and the two public arrays.
    ''' </summary>
    <Serializable()> _
    Public Structure VERSION
        Private m_VersionID As Integer
        Private m_ContentID As Integer
        ''' <summary>
        ''' These creator, modifier, deleter and approver fields have no public member, so they
        ''' never go to or come from the XML and stay 0 or Date.MinValue there.
        ''' </summary>
        Private m_CreateBy_UserID As Integer
        Private m_CreateDate As Date
        Private m_ModifyBy_UserID As Integer
        Private m_ModifyDate As Date
        Private m_DeleteBy_UserID As Integer
        Private m_DeleteDate As Date
        Private m_ApprovedBy_UserID As Integer
        Private m_ApprovedDate As Date
        Private m_SearchResultDisplayable As Boolean
        Private m_ContentText As String
        Private m_VersionName As String
        ''' <summary>
        ''' XmlElement on an array writes each schedule as a repeated SCHEDULE element directly
        ''' inside VERSION with no wrapping element; Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="SCHEDULE")> Public m_SCHEDULE As SCHEDULE()
        ''' <summary>
        ''' Images of a version use the same flat IMAGE element form as CONTENT's own image list.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="IMAGE")> Public m_Image As IMAGE()

        Public Property VersionID() As Integer
            Get
                Return m_VersionID
            End Get
            Set(ByVal Value As Integer)
                m_VersionID = Value
            End Set
        End Property

        Public Property ContentID() As Integer
            Get
                Return m_ContentID
            End Get
            Set(ByVal Value As Integer)
                m_ContentID = Value
            End Set
        End Property

        Public Property SearchResultDisplayable() As Boolean
            Get
                Return m_SearchResultDisplayable
            End Get
            Set(ByVal value As Boolean)
                m_SearchResultDisplayable = value
            End Set
        End Property

        Public Property ContentText() As String
            Get
                Return m_ContentText
            End Get
            Set(ByVal Value As String)
                m_ContentText = Value
            End Set
        End Property

        ''' <summary>
        ''' This property uses the VERSION_NAME spelling, which is therefore also its XML element
        ''' name.
        ''' </summary>
        Public Property VERSION_NAME() As String
            Get
                Return m_VersionName
            End Get
            Set(ByVal Value As String)
                m_VersionName = Value
            End Set
        End Property

    End Structure

    ''' <summary>
    ''' Every field is private behind a public property, so XML serialization writes all twelve
    ''' under their property names; unset dates come out as Date.MinValue and unset IDs as 0.
    ''' </summary>
    <Serializable()> _
    Public Structure SCHEDULE
        Private m_ScheduleID As Integer
        ''' <summary>
        ''' Links the schedule back to the VERSION holding it; nothing here checks that it matches
        ''' the parent's VersionID.
        ''' </summary>
        Private m_VersionID As Integer
        Private m_StartDate As Date
        Private m_EndDate As Date
        Private m_CreateBy_UserID As Integer
        Private m_CreateDate As Date
        Private m_ModifyBy_UserID As Integer
        Private m_ModifyDate As Date
        Private m_DeleteBy_UserID As Integer
        Private m_DeleteDate As Date
        Private m_ApprovedBy_UserID As Integer
        Private m_ApprovedDate As Date

        Public Property ScheduleID() As Integer
            Get
                Return m_ScheduleID
            End Get
            Set(ByVal Value As Integer)
                m_ScheduleID = Value
            End Set
        End Property

        Public Property VersionID() As Integer
            Get
                Return m_VersionID
            End Get
            Set(ByVal Value As Integer)
                m_VersionID = Value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Return m_StartDate
            End Get
            Set(ByVal Value As Date)
                m_StartDate = Value
            End Set
        End Property

        Public Property EndDate() As Date
            Get
                Return m_EndDate
            End Get
            Set(ByVal Value As Date)
                m_EndDate = Value
            End Set
        End Property

        Public Property CreateBy_UserID() As Integer
            Get
                Return m_CreateBy_UserID
            End Get
            Set(ByVal Value As Integer)
                m_CreateBy_UserID = Value
            End Set
        End Property

        Public Property CreateDate() As Date
            Get
                Return m_CreateDate
            End Get
            Set(ByVal Value As Date)
                m_CreateDate = Value
            End Set
        End Property

        Public Property ModifyBy_UserID() As Integer
            Get
                Return m_ModifyBy_UserID
            End Get
            Set(ByVal Value As Integer)
                m_ModifyBy_UserID = Value
            End Set
        End Property

        Public Property ModifyDate() As Date
            Get
                Return m_ModifyDate
            End Get
            Set(ByVal Value As Date)
                m_ModifyDate = Value
            End Set
        End Property

        Public Property DeleteBy_UserID() As Integer
            Get
                Return m_DeleteBy_UserID
            End Get
            Set(ByVal Value As Integer)
                m_DeleteBy_UserID = Value
            End Set
        End Property

        Public Property DeleteDate() As Date
            Get
                Return m_DeleteDate
            End Get
            Set(ByVal Value As Date)
                m_DeleteDate = Value
            End Set
        End Property

        Public Property ApprovedBy_UserID() As Integer
            Get
                Return m_ApprovedBy_UserID
            End Get
            Set(ByVal Value As Integer)
                m_ApprovedBy_UserID = Value
            End Set
        End Property

        Public Property ApprovedDate() As Date
            Get
                Return m_ApprovedDate
            End Get
            Set(ByVal Value As Date)
                m_ApprovedDate = Value
            End Set
        End Property
    End Structure

    ''' <summary>
    ''' All fields are public, so each is written under its tag or its own name, and the four public
    ''' properties then write ImageID, VersionID, Caption and ImageName again; m_ImageName, for
    ''' instance, appears both as m_ImageName and as ImageName.
    ''' </summary>
    <Serializable()> _
    Public Structure IMAGE
        <System.Xml.Serialization.XmlElement(ElementName:="IMAGEID")> Public m_ImageID As Integer
        <System.Xml.Serialization.XmlElement(ElementName:="VERSIONID")> Public m_VersionID As Integer
        ''' <summary>
        ''' Untagged public fields are written under their field names, such as m_CreateDate.
        ''' </summary>
        Public m_CreateBy_UserID As Integer
        Public m_CreateDate As Date
        Public m_ModifyBy_UserID As Integer
        Public m_ModifyDate As Date
        Public m_DeleteBy_UserID As Integer
        Public m_DeleteDate As Date
        Public m_ApprovedBy_UserID As Integer
        Public m_ApprovedDate As Date
        ''' <summary>
        ''' XmlSerializer writes byte arrays as base64 text, so images grow by about a third in the
        ''' XML; m_Thumbnail is encoded the same way.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="IMAGEDATA")> Public m_ImageData() As Byte
        Public m_Thumbnail() As Byte
        <System.Xml.Serialization.XmlElement(ElementName:="CAPTION")> Public m_Caption As String
        Public m_ImageName As String

        Public Property ImageID() As Integer
            Get
                Return m_ImageID
            End Get
            Set(ByVal Value As Integer)
                m_ImageID = Value
            End Set
        End Property

        Public Property VersionID() As Integer
            Get
                Return m_VersionID
            End Get
            Set(ByVal Value As Integer)
                m_VersionID = Value
            End Set
        End Property

        Public Property Caption() As String
            Get
                Return m_Caption
            End Get
            Set(ByVal Value As String)
                m_Caption = Value
            End Set
        End Property

        Public Property ImageName() As String
            Get
                Return m_ImageName
            End Get
            Set(ByVal Value As String)
                m_ImageName = Value
            End Set
        End Property
    End Structure

    ''' <summary>
    ''' Laid out like IMAGE, with file name, extension and type in place of an image name; each of
    ''' its six properties duplicates a public field in the XML under the property's name.
    ''' </summary>
    <Serializable()> _
    Public Structure BINARYFILE
        <System.Xml.Serialization.XmlElement(ElementName:="BINARYFILEID")> Public m_BinaryFileID As Integer
        <System.Xml.Serialization.XmlElement(ElementName:="VERSIONID")> Public m_VersionID As Integer
        ''' <summary>
        ''' These audit fields drop the underscore before UserID, so their element names differ from
        ''' IMAGE's, such as m_CreateByUserID against m_CreateBy_UserID.
        ''' </summary>
        Public m_CreateByUserID As Integer
        Public m_CreateDate As Date
        Public m_ModifyByUserID As Integer
        Public m_ModifyDate As Date
        Public m_DeleteByUserID As Integer
        Public m_DeleteDate As Date
        Public m_ApprovedByUserID As Integer
        Public m_ApprovedDate As Date
        ''' <summary>
        ''' Written as base64 text, like the thumbnail bytes.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="BINARYFILEDATA")> Public m_BinaryFileData() As Byte
        Public m_Thumbnail() As Byte
        <System.Xml.Serialization.XmlElement(ElementName:="CAPTION")> Public m_Caption As String
        Public m_BinaryFileName As String
        Public m_BinaryFileExtension As String
        Public m_BinaryFileType As String


        Public Property BinaryFileID() As Integer
            Get
                Return m_BinaryFileID
            End Get
            Set(ByVal Value As Integer)
                m_BinaryFileID = Value
            End Set
        End Property

        Public Property VersionID() As Integer
            Get
                Return m_VersionID
            End Get
            Set(ByVal Value As Integer)
                m_VersionID = Value
            End Set
        End Property

        Public Property Caption() As String
            Get
                Return m_Caption
            End Get
            Set(ByVal Value As String)
                m_Caption = Value
            End Set
        End Property

        Public Property BinaryFileName() As String
            Get
                Return m_BinaryFileName
            End Get
            Set(ByVal value As String)
                m_BinaryFileName = value
            End Set
        End Property

        Public Property BinaryFileExtension() As String
            Get
                Return m_BinaryFileExtension
            End Get
            Set(ByVal value As String)
                m_BinaryFileExtension = value
            End Set
        End Property

        Public Property BinaryFileType() As String
            Get
                Return m_BinaryFileType
            End Get
            Set(ByVal value As String)
                m_BinaryFileType = value
            End Set
        End Property
    End Structure

    ''' <summary>
    ''' Root of the XML: with no properties, only these four tagged arrays shape its output, as flat
    ''' lists of VERSION, CONTENTRECORD, IMAGE and BINARYFILE elements, and an array left Nothing
    ''' produces no elements.
    ''' </summary>
    Public Structure CONTENT
        <System.Xml.Serialization.XmlElement(ElementName:="VERSION")> Public m_version() As VERSION
        ''' <summary>
        ''' Headers are written as CONTENTRECORD, not under the ContentHeader type name.
        ''' </summary>
        <System.Xml.Serialization.XmlElement(ElementName:="CONTENTRECORD")> Public m_ContentHeader() As ContentHeader
        <System.Xml.Serialization.XmlElement(ElementName:="IMAGE")> Public m_Image() As IMAGE
        <System.Xml.Serialization.XmlElement(ElementName:="BINARYFILE")> Public m_BinaryFile() As BINARYFILE
    End Structure
End Class
