''' <summary>
''' Holds the fixed strings the content provider shares: keys read from application configuration,
''' one exception message, stored procedure names, method flags, table names and result column
''' names. Every member is a Public Const, so its value is copied into the referencing code when
''' that code compiles. A changed value reaches an already built assembly that uses it only after
''' that assembly is rebuilt. The class has no state and no methods, so no call order applies.
''' Several values repeat across groups, so a bare string does not show which constant produced it.
''' </summary>
Public Class Constant
    ' configurations from app config'
    Public Const CONFIG_PROVIDERDATA As String = "providerData"
    ''' <summary>
    ''' These keys must match the entry names in the application configuration, so renaming one here
    ''' needs the same rename in the configuration file.
    ''' </summary>
    Public Const CONFIG_AUTHENTICATIONREQUIRED As String = "authenticationRequired"
    Public Const CONFIG_USER As String = "user"
    Public Const CONFIG_PASSWORD As String = "password"
    ''' <summary>
    ''' This is the only key in mixed case, and the connection string key below is all upper case;
    ''' keep each spelling exactly as written, because a case-sensitive comparison would not match a
    ''' normalized form.
    ''' </summary>
    Public Const CONFIG_BASIC As String = "Basic"
    Public Const CONFIG_CONNECTIONSTRING As String = "CONNECTIONSTRING"

    ' Exception'
    Public Const EXCEPTION_CONFIGURATION As String = "Incorrect coniguration of Content Provider"

    ' Stored Procedures '
    Public Const STOREDPROC_CHECK_USER As String = "CONTENT.CHECK_USER"
    ''' <summary>
    ''' Nearly every procedure name carries a schema prefix, mostly CONTENT., so the database looks
    ''' for it in that schema and not in the connecting user's default one.
    ''' </summary>
    Public Const STOREDPROC_GETORG_STRUCTURE As String = "CONTENT.GET_ORGANIZATION_STRUCTURE_FIX"

    ''' <summary>
    ''' These three names use the dbo schema instead of CONTENT, so moving procedures between
    ''' schemas means changing this prefix as well.
    ''' </summary>
    Public Const STOREDPROC_GETTEMPLATEHEADERINFO As String = "dbo.GETTEMPLATEHEADERINFO"
    Public Const STOREDPROC_GETSITECONTENT As String = "dbo.GETSITECONTENT"
    Public Const STOREDPROC_GETTEMPLATECONTENT As String = "dbo.GETTEMPLATECONTENT"


    Public Const STOREDPROC_GETOWNER_TYPE As String = "CONTENT.GET_OWNER_TYPE_LIST"
    Public Const STOREDPROC_GETOWNER_ID As String = "CONTENT.GET_OWNER_BY_OWNERTYPE"
    Public Const STOREDPROC_GETCONTENT_NORMALIZED As String = "CONTENT.GET_CONTENT_NORMALIZED"
    Public Const STOREDPROC_GETMULTIPLE_CONTENT As String = "CONTENT.GetMultipleContent"
    Public Const STOREDPROC_GET_CONTENT_BY_TEMPLATE_ID As String = "CONTENT.GetContentByTemplateID"

    Public Const STOREDPROC_GETRENNOTOR_MESSAGES As String = "CONTENT.GET_RENNOTOR_MESSAGES"

    Public Const STOREDPROC_GETAREA_ID As String = "CONTENT.GET_AREA_ID_BY_ZIPCODE"
    Public Const STOREDPROC_GETBILLINGSTATION As String = "CONTENT.GET_BILLING_STATION_ID"

    ''' <summary>
    ''' This procedure has a campaign counterpart whose name adds _CAMPAIGN, held in
    ''' STOREDPROC_GETCONTENT_ID_CAMPAIGN.
    ''' </summary>
    Public Const STOREDPROC_GETCONTENT_ID As String = "CONTENT.GET_CONTENT_ID_ADMIN"
    Public Const STOREDPROC_GETALLCONTENTID As String = "CONTENT.GET_ALL_CONTENTID"
    Public Const STOREDPROC_GETCONTENTRECORD As String = "CONTENT.GET_CONTENT_RECORD"
    Public Const STOREDPROC_GETCONTENTVERSIONRECORD As String = "CONTENT.GET_CONTENT_VERSION_RECORD"
    Public Const STOREDPROC_GETCONTENTVERSIONIDLIST As String = "CONTENT.GET_CONTENT_VERSIONID_LIST"
    Public Const STOREDPROC_GETCONTENTVERSIONSBYCONTENTID As String = "CONTENT.GET_CONTENT_VERSIONS_BY_CONTENTID"
    Public Const STOREDPROC_GETALLCONTENTRECORDS As String = "CONTENT.GET_ALL_CONTENT_RECORDS"

    Public Const STOREDPROC_GETALLIMAGEIDLIST As String = "CONTENT.GET_ALL_IMAGEID_LIST"
    ''' <summary>
    ''' The binary file procedures keep a usp prefix in their names, but their constant names leave
    ''' it out, so search for the string value rather than the constant name when tracing these
    ''' calls in the database.
    ''' </summary>
    Public Const STOREDPROC_GETBINARYFILES As String = "CONTENT.uspGETBINARYFILESBYBINARYFILETYPE"
    Public Const STOREDPROC_GETTHUMBNAILRECORDBYIMAGEID As String = "CONTENT.GET_THUMBNAIL_RECORD_BY_IMAGEID"
    ''' <summary>
    ''' The mixed-case endings here and on the image data lookup below are part of the stored name;
    ''' copy them exactly rather than upper-casing them.
    ''' </summary>
    Public Const STOREDPROC_GETTHUMBNAILRECORDBYIMAGEname As String = "CONTENT.GET_THUMBNAIL_RECORD_BY_IMAGEname"
    Public Const STOREDPROC_GETIMAGEDATARECORDBYIMAGEID As String = "CONTENT.GET_IMAGEDATA_RECORD_BY_IMAGEID"
    Public Const STOREDPROC_GETIMAGEDATARECORDBYIMAGEName As String = "CONTENT.GET_IMAGEDATA_RECORD_BY_IMAGEName"
    Public Const STOREDPROC_GETBINARYFILEBYBINARYFILEID As String = "CONTENT.uspGETBINARYFILEBYBINARYFILEID"
    Public Const STOREDPROC_GETBINARYFILEBYBINARYFILENAME As String = "CONTENT.uspGETBINARYFILEBYBINARYFILENAME"
    Public Const STOREDPROC_GETIMAGERECORDSBYVERSIONID As String = "CONTENT.GET_IMAGE_RECORDS_BY_VERSIONID"
    Public Const STOREDPROC_GETSCHEDULERECORDSBYVERSIONID As String = "CONTENT.GET_SCHEDULE_RECORDS_BY_VERSIONID"

    ''' <summary>
    ''' This is the only procedure name here without a schema prefix, so the database resolves it
    ''' through its default name lookup for the connecting user.
    ''' </summary>
    Public Const STOREDPROC_GETCATALOGDATA As String = "SampleGetCatalogData"
    Public Const STOREDPROC_GETCONTENT As String = "CONTENT.GET_CONTENT"
    Public Const STOREDPROC_GETCART As String = "CONTENT.GET_CART"
    Public Const STOREDPROC_GETIMAGESBYKEYWORD As String = "CONTENT.GET_IMAGES_BY_KEYWORD"
    Public Const STOREDPROC_GETSERVICEPLANLIST As String = "CONTENT.GET_SERVICEPLAN_LIST"
    Public Const STOREDPROC_GETBUNDLELIST As String = "CONTENT.GET_BUNDLE_LIST"
    Public Const STOREDPROC_GETFEATURELIST As String = "CONTENT.GET_FEATURE_LIST"
    Public Const STOREDPROC_GETEPC_ID_BY_PLAYBOOK_ID As String = "CONTENT.GET_EPC_ID_BY_PLAYBOOK_ID"
    Public Const STOREDPROC_GETSERVICEPLAN_ID_BY_BUNDLE_ID As String = "CONTENT.GET_SERVICEPLAN_ID_BY_BUNDLE_ID"

    ''' <summary>
    ''' Procedure names for writes follow in three groups: create, update, then delete.
    ''' </summary>
    Public Const STOREDPROC_CREATEVISITOR As String = "CONTENT.CREATE_VISITOR"
    Public Const STOREDPROC_CREATEBUNDLE As String = "CONTENT.CREATE_BUNDLE"
    Public Const STOREDPROC_CREATESERVICEPLAN As String = "CONTENT.CREATE_SERVICEPLAN"
    Public Const STOREDPROC_CREATECUSTOMIZATION As String = "CONTENT.CREATE_CUSTOMIZATION"
    Public Const STOREDPROC_CREATECHOICE As String = "CONTENT.CREATE_CHOICE"
    Public Const STOREDPROC_CREATECONTENT As String = "CONTENT.CREATE_CONTENT"
    Public Const STOREDPROC_CREATEVERSION As String = "CONTENT.CREATE_CONTENT_VERSION"
    ''' <summary>
    ''' A single procedure that creates content together with its version, as opposed to
    ''' STOREDPROC_CREATECONTENT and STOREDPROC_CREATEVERSION used one after the other.
    ''' </summary>
    Public Const STOREDPROC_CREATECONTENTANDCONTENTVERSION As String = "CONTENT.CREATE_CONTENT_AND_CONTENT_VERSION"
    Public Const STOREDPROC_CREATEIMAGE As String = "CONTENT.CREATE_IMAGE"
    Public Const STOREDPROC_CREATEBINARYFILE As String = "CONTENT.uspCREATEBINARYFILE"
    Public Const STOREDPROC_CREATESCHEDULE As String = "CONTENT.CREATE_CONTENT_SCHEDULE"
    Public Const STOREDPROC_CREATEVERSION_IMAGE As String = "CONTENT.CREATE_CONTENT_VERSION_IMAGE"


    Public Const STOREDPROC_UPDATECONTENT As String = "CONTENT.UPDATE_CONTENT"
    Public Const STOREDPROC_UPDATEVERSION As String = "CONTENT.UPDATE_CONTENT_VERSION"
    Public Const STOREDPROC_UPDATEIMAGE As String = "CONTENT.UPDATE_IMAGE"
    Public Const STOREDPROC_UPDATEBINARYFILE As String = "CONTENT.uspUPDATEBINARYFILE"
    Public Const STOREDPROC_UPDATE_IMAGE_BY_IMAGENAME As String = "CONTENT.UPDATE_IMAGE_BY_IMAGENAME"
    Public Const STOREDPROC_UPDATEBINARYFILEBYBINARYFILENAME As String = "CONTENT.uspUPDATEBINARYFILEBYBINARYFILENAME"

    ''' <summary>
    ''' The schedule and version image update procedures match the create procedures of the same
    ''' records, so a new record type normally needs entries in all three groups.
    ''' </summary>
    Public Const STOREDPROC_UPDATESCHEDULE As String = "CONTENT.UPDATE_CONTENT_SCHEDULE"
    Public Const STOREDPROC_UPDATEVERSION_IMAGE As String = "CONTENT.UPDATE_VERSION_IMAGE"
    Public Const STOREDPROC_UPDATECONTENT_STATUS As String = "CONTENT.UPDATE_CONTENT_STATUS"
    Public Const STOREDPROC_DELETEIMAGE As String = "CONTENT.DELETE_IMAGE"
    Public Const STOREDPROC_DELETEIMAGEBYIMAGENAME As String = "CONTENT.DELETE_IMAGE_BY_IMAGE_NAME"

    Public Const STOREDPROC_DELETEBINARYFILE As String = "CONTENT.uspDELETEBINARYFILE"
    Public Const STOREDPROC_DELETEBINARYFILEBYBINARYFILENAME As String = "CONTENT.uspDELETEBINARYFILEBYBINARYFILENAME"
    Public Const STOREDPROC_DELETEVERSION As String = "CONTENT.DELETE_CONTENT_VERSION"
    ''' <summary>
    ''' These two procedures differ from the plain version delete by the scope their names give,
    ''' covering related records as well; choose the one that matches how much should be removed.
    ''' </summary>
    Public Const STOREDPROC_DELETEVERSIONANDRELATEDRECORDS As String = "CONTENT.DELETE_VERSION_AND_RELATED_RECORDS"
    Public Const STOREDPROC_DELETECONTENTANDRELATEDRECORDS As String = "CONTENT.DELETE_CONTENT_AND_RELATED_RECORDS"
    Public Const STOREDPROC_DELETESCHEDULE As String = "CONTENT.DELETE_CONTENT_SCHEDULE"
    Public Const STOREDPROC_DELETEVERSION_IMAGE As String = "CONTENT.DELETE_CONTENT_VERSION_IMAGE"

    ' Campaign '
    Public Const STOREDPROC_CREATECONTENTANDCONTENTVERSION_CAMPAIGN As String = "CONTENT.CREATE_CONTENT_AND_CONTENT_VERSION_CAMPAIGN"
    ''' <summary>
    ''' Each campaign procedure name is its non-campaign counterpart with _CAMPAIGN added: this one
    ''' pairs with STOREDPROC_GETCONTENT_NORMALIZED, and the create procedure above pairs with
    ''' STOREDPROC_CREATECONTENTANDCONTENTVERSION.
    ''' </summary>
    Public Const STOREDPROC_GETCONTENT_NORMALIZED_CAMPAIGN As String = "CONTENT.GET_CONTENT_NORMALIZED_CAMPAIGN"
    Public Const STOREDPROC_GETCONTENT_ID_CAMPAIGN As String = "CONTENT.GET_CONTENT_ID_ADMIN_CAMPAIGN"
    ''' <summary>
    ''' This value is not a procedure name even though it sits among them.
    ''' </summary>
    Public Const USERCONTROL_CAMPAIGN As String = "CAMPAIGN"

    ' method table flag '
    Public Const METHODFLAG_ALL As String = "ALL"
    ''' <summary>
    ''' Five of the seven flags have exactly the same text as a TABLE_ constant below: CONTENT,
    ''' CONTENT_VERSION, CONTENT_SCHEDULE, IMAGE and CONTENT_VERSION_IMAGE. A string comparison
    ''' therefore cannot tell a flag from a table name with the same text.
    ''' </summary>
    Public Const METHODFLAG_CONTENT As String = "CONTENT"
    Public Const METHODFLAG_CONTENT_VERSION As String = "CONTENT_VERSION"
    ''' <summary>
    ''' This flag and METHODFLAG_ALL are the two with no table of the same name.
    ''' </summary>
    Public Const METHODFLAG_CONTENT_AND_CONTENT_VERSION As String = "CONTENT_AND_CONTENT_VERSION"
    Public Const METHODFLAG_CONTENT_SCHEDULE As String = "CONTENT_SCHEDULE"
    Public Const METHODFLAG_IMAGE As String = "IMAGE"
    Public Const METHODFLAG_CONTENT_VERSION_IMAGE As String = "CONTENT_VERSION_IMAGE"

    ' Table names'
    Public Const TABLE_CONTENT As String = "CONTENT"
    ''' <summary>
    ''' Changing a table name here without changing the matching METHODFLAG_ value ends their
    ''' equality, so any code that relies on that equality would stop seeing them as the same.
    ''' </summary>
    Public Const TABLE_CONTENT_VERSION As String = "CONTENT_VERSION"
    Public Const TABLE_CONTENT_SCHEDULE As String = "CONTENT_SCHEDULE"
    Public Const TABLE_IMAGE As String = "IMAGE"
    Public Const TABLE_CONTENT_VERSION_IMAGE As String = "CONTENT_VERSION_IMAGE"

    ' Field Names'
    Public Const CONTENTFIELDS_CONTENTID As String = "ContentID"
    ''' <summary>
    ''' These are column names as text, so each must match the result set or table column exactly,
    ''' including case, for a lookup by name to find it.
    ''' </summary>
    Public Const CONTENTFIELDS_USERCONTROLID As String = "UserControlID"
    Public Const CONTENTFIELDS_OWNERTYPEID As String = "OwnerTypeID"
    Public Const CONTENTFIELDS_OWNERID As String = "OwnerID"
    Public Const CONTENTFIELDS_AREAID As String = "AreaID"
    Public Const CONTENTFIELDS_LOCALEID As String = "LocaleID"
    ''' <summary>
    ''' Audit columns are prefixed by their table, so a single row that joins version, schedule and
    ''' image data can hold three separate creator and create date columns without a name clash.
    ''' </summary>
    Public Const CONTENTFIELDS_CONTENT_VERSION_CREATEBY_USERID As String = "Content_Version_CreateBy_UserID"
    Public Const CONTENTFIELDS_CONTENT_SCHEDULE_CREATEBY_USERID As String = "Content_Schedule_CreateBy_UserID"
    Public Const CONTENTFIELDS_IMAGE_CREATEBY_USERID As String = "Image_CreateBy_UserID"
    Public Const CONTENTFIELDS_CONTENTTEXT As String = "ContentText"
    Public Const CONTENTFIELDS_VERSIONID As String = "VersionID"
    ''' <summary>
    ''' The version create date ends in lowercase "date" while the schedule and image ones use
    ''' "Date"; keep each as written.
    ''' </summary>
    Public Const CONTENTFIELDS_CONTENT_VERSION_CREATEDATE As String = "Content_Version_Createdate"
    Public Const CONTENTFIELDS_CONTENT_SCHEDULE_CREATEDATE As String = "Content_Schedule_CreateDate"
    Public Const CONTENTFIELDS_IMAGE_CREATEDATE As String = "Image_CreateDate"
    Public Const CONTENTFIELDS_SCHEDULEID As String = "ScheduleID"
    ''' <summary>
    ''' Start and end dates also exist under the longer Content_Schedule_ names below; they are
    ''' different strings, so use whichever one the result set being read actually returns.
    ''' </summary>
    Public Const CONTENTFIELDS_STARTDATE As String = "StartDate"
    Public Const CONTENTFIELDS_ENDDATE As String = "EndDate"

    Public Const CONTENTFIELDS_IMAGEDATA As String = "ImageData"
    Public Const CONTENTFIELDS_THUMBNAIL As String = "Thumbnail"
    Public Const CONTENTFIELDS_CAPTION As String = "Caption"  ' not included in the scope
    Public Const CONTENTFIELDS_IMAGEID As String = "ImageID"
    ''' <summary>
    ''' The version audit set of modify, delete and approve user and date columns is repeated for
    ''' images further down with the Image_ prefix.
    ''' </summary>
    Public Const CONTENTFIELDS_CONTENT_VERSION_ModifyBy_UserID As String = "Content_Version_ModifyBy_UserID"
    Public Const CONTENTFIELDS_CONTENT_VERSION_ModifyDate As String = "Content_Version_ModifyDate"
    Public Const CONTENTFIELDS_CONTENT_VERSION_DeleteBy_UserID As String = "Content_Version_DeleteBy_UserID"
    Public Const CONTENTFIELDS_CONTENT_VERSION_DeleteDate As String = "Content_Version_DeleteDate"
    Public Const CONTENTFIELDS_CONTENT_VERSION_ApprovedBy_UserID As String = "Content_Version_ApprovedBy_UserID"
    Public Const CONTENTFIELDS_CONTENT_VERSION_ApprovedDate As String = "Content_Version_ApprovedDate"
    Public Const CONTENTFIELDS_CONTENT_SCHEDULE_STARTDATE As String = "Content_Schedule_STARTDATE"
    Public Const CONTENTFIELDS_CONTENT_SCHEDULE_ENDDATE As String = "Content_Schedule_ENDDATE"
    Public Const CONTENTFIELDS_IMAGE_ModifyBy_UserID As String = "Image_ModifyBy_UserID"
    Public Const CONTENTFIELDS_IMAGE_ModifyDate As String = "Image_ModifyDate"
    Public Const CONTENTFIELDS_IMAGE_DeleteBy_UserID As String = "Image_DeleteBy_UserID"
    Public Const CONTENTFIELDS_IMAGE_DeleteDate As String = "Image_DeleteDate"
    Public Const CONTENTFIELDS_IMAGE_ApprovedBy_UserID As String = "Image_ApprovedBy_UserID"
    ''' <summary>
    ''' Each image audit column matches a Content_Version_ one above with the same suffix, apart
    ''' from upper and lower case in the prefix.
    ''' </summary>
    Public Const CONTENTFIELDS_IMAGE_ApprovedDate As String = "Image_ApprovedDate"

End Class
