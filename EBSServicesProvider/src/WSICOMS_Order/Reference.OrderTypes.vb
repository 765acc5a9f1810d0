' Defines XML-serializable data classes for the order service: results of adding an order and of
' requesting install schedules, the schedule slots, the services on an order, a status result with
' messages, and porting, directory-listing and carrier details. Each property only reads or writes
' one private backing field, and apart from DirectoryListing's constructor there is no logic,
' validation or shared state. Objects nest into a graph, such as AddOrderResult holding Service
' and Schedule arrays and an InstallSchedule, which XmlSerializer walks member by member.
' Value-typed members that may be absent pair with a Specified Boolean that must be True for the
' element to be written.
Namespace WSICOMS_Order
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class RequestedScheduleResult
        
        ''' <summary>
        ''' Outcome of one requested schedule slot. Its members share one XML namespace with every
        ''' other class here, so elements nest without prefixes changing. Because the class is also
        ''' marked Serializable, binary serialization copies these private fields directly,
        ''' including the Specified flags, without going through the properties.
        ''' </summary>
        Private resultField As MultiCallResult
        
        ''' <summary>
        ''' dateField has no Specified companion, so the Date element is always written; if nobody
        ''' sets it, the value sent is Date.MinValue, which the xs:date mapping renders as
        ''' 0001-01-01.
        ''' </summary>
        Private dateField As Date
        
        Private timeCodeField As String
        
        ''' <summary>
        ''' An Integer can never be Nothing, so pointsField alone cannot say whether the service
        ''' sent a value; pointsFieldSpecified carries that fact and must be kept in step with it.
        ''' </summary>
        Private pointsField As Integer
        
        ''' <summary>
        ''' When this flag is False the serializer writes no Points element at all, whatever
        ''' pointsField holds; when reading, it is set True only if a Points element appeared.
        ''' </summary>
        Private pointsFieldSpecified As Boolean
        
        Private acceptedField As Boolean
        
        ''' <summary>
        ''' Same pattern as the Points flag: Accepted is a Boolean, so without this flag a missing
        ''' element and an explicit False would both read back as False.
        ''' </summary>
        Private acceptedFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property Result() As MultiCallResult
            Get
                ' Returns the MultiCallResult reference as stored; when it is Nothing the Result
                ' element is left out of the XML, so callers must check for Nothing before reading
                ' through it.
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [Date]() As Date
            Get
                ' The DataType of date maps this member to xs:date, so only the calendar day is
                ' written in yyyy-MM-dd form; any time of day is dropped, and on reading the time
                ' comes back as 00:00.
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeCode() As String
            Get
                Return Me.timeCodeField
            End Get
            Set
                Me.timeCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Points() As Integer
            Get
                ' Points is written only while PointsSpecified is True: with Points = 0 and the
                ' flag False no element appears, while with the flag True the output is a Points
                ' element holding 0.
                Return Me.pointsField
            End Get
            Set
                Me.pointsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PointsSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML. Callers should test it before
                ' trusting Points, since an absent element leaves Points at 0.
                Return Me.pointsFieldSpecified
            End Get
            Set
                ' Setting this to True is what makes a caller's Points value reach the wire;
                ' assigning Points alone does not set the flag.
                Me.pointsFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Accepted() As Boolean
            Get
                Return Me.acceptedField
            End Get
            Set
                ' Writing Accepted does not set AcceptedSpecified, so a True value is still
                ' omitted from the output until the flag is set as well.
                Me.acceptedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AcceptedSpecified() As Boolean
            Get
                ' Read True only after deserializing a document that contained an Accepted
                ' element; otherwise Accepted holds False by default and means nothing.
                Return Me.acceptedFieldSpecified
            End Get
            Set
                Me.acceptedFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class AddOrderScheduleResult
        
        ''' <summary>
        ''' Holds up to three independent slot results; no field depends on another, and any of them
        ''' may be Nothing, in which case its element is simply omitted from the XML.
        ''' </summary>
        Private primaryScheduleField As RequestedScheduleResult
        
        Private secondaryScheduleField As RequestedScheduleResult
        
        Private tertiaryScheduleField As RequestedScheduleResult
        
        '''<remarks/>
        Public Property PrimarySchedule() As RequestedScheduleResult
            Get
                ' Callers must check each slot for Nothing separately, since a response can fill
                ' the primary slot and leave the secondary and tertiary empty.
                Return Me.primaryScheduleField
            End Get
            Set
                Me.primaryScheduleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecondarySchedule() As RequestedScheduleResult
            Get
                ' Shares no state with the primary slot: assigning the same
                ' RequestedScheduleResult object to two slots makes both properties refer to that
                ' one object, so a change through one shows through the other.
                Return Me.secondaryScheduleField
            End Get
            Set
                Me.secondaryScheduleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TertiarySchedule() As RequestedScheduleResult
            Get
                ' Same contract as the other two slots; the element name comes from the property
                ' name, TertiarySchedule, while its content follows RequestedScheduleResult's
                ' members.
                Return Me.tertiaryScheduleField
            End Get
            Set
                Me.tertiaryScheduleField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class RequestedSchedule
        
        ''' <summary>
        ''' A requested slot as sent or echoed: the same Date, TimeCode, Points and Accepted data as
        ''' RequestedScheduleResult but without the Result object, plus an Attempted flag. Accepted
        ''' is declared first here, so its element comes before Date, unlike in
        ''' RequestedScheduleResult, where it follows Points.
        ''' </summary>
        Private acceptedField As Boolean
        
        Private acceptedFieldSpecified As Boolean
        
        Private dateField As Date
        
        Private timeCodeField As String
        
        Private pointsField As Integer
        
        ''' <summary>
        ''' Points uses the same Specified pairing as in RequestedScheduleResult: the flag, not the
        ''' value, decides whether the element is present.
        ''' </summary>
        Private pointsFieldSpecified As Boolean
        
        ''' <summary>
        ''' attemptedField and attemptedFieldSpecified together give three readable states: flag
        ''' False for absent, or flag True with True or False for an explicit answer.
        ''' </summary>
        Private attemptedField As Boolean
        
        Private attemptedFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property Accepted() As Boolean
            Get
                Return Me.acceptedField
            End Get
            Set
                ' Assigning Accepted leaves AcceptedSpecified unchanged, so both must be set for
                ' the value to be serialized.
                Me.acceptedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AcceptedSpecified() As Boolean
            Get
                Return Me.acceptedFieldSpecified
            End Get
            Set
                Me.acceptedFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [Date]() As Date
            Get
                ' Serialized as xs:date like the other schedule dates, so a time of 14:30 on the
                ' stored value is lost on the wire; only the day survives a round trip.
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeCode() As String
            Get
                ' TimeCode is free text with no check against Date or Points; whatever string is
                ' stored is written as is, and a Nothing value omits the element.
                Return Me.timeCodeField
            End Get
            Set
                Me.timeCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Points() As Integer
            Get
                Return Me.pointsField
            End Get
            Set
                Me.pointsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PointsSpecified() As Boolean
            Get
                Return Me.pointsFieldSpecified
            End Get
            Set
                ' Must be True for a Points value, including 0, to be written; a
                ' default-constructed object sends no Points element.
                Me.pointsFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Attempted() As Boolean
            Get
                Return Me.attemptedField
            End Get
            Set
                ' Like the other flag pairs, setting Attempted does not mark it as specified; set
                ' AttemptedSpecified too or the value is dropped.
                Me.attemptedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AttemptedSpecified() As Boolean
            Get
                Return Me.attemptedFieldSpecified
            End Get
            Set
                ' Set True by the serializer only when an Attempted element was read; callers
                ' deciding whether the slot was tried should test this before Attempted.
                Me.attemptedFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class GetOrderScheduleResult
        
        ''' <summary>
        ''' Available schedule slots for one work order on one account. AccountId, WorkOrderNumber
        ''' and TimeZone are plain strings that are carried as text without parsing, and any left as
        ''' Nothing produce no element.
        ''' </summary>
        Private accountIdField As String
        
        Private workOrderNumberField As String
        
        ''' <summary>
        ''' TimeZone is stored separately and nothing here applies it to the Schedule dates; those
        ''' are xs:date values with no zone of their own.
        ''' </summary>
        Private timeZoneField As String
        
        ''' <summary>
        ''' The schedules array is kept as a single reference; nothing limits its length or keeps it
        ''' ordered by date.
        ''' </summary>
        Private schedulesField() As Schedule
        
        '''<remarks/>
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WorkOrderNumber() As String
            Get
                Return Me.workOrderNumberField
            End Get
            Set
                Me.workOrderNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeZone() As String
            Get
                ' Returns the zone text exactly as received; interpreting it, if needed, is left
                ' to the caller.
                Return Me.timeZoneField
            End Get
            Set
                Me.timeZoneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Schedules")>  _
        Public Property Schedules() As Schedule()
            Get
                ' XmlElement on an array makes each item its own Schedules element directly inside
                ' the result, with no wrapping container; for example, two Schedule objects
                ' produce two consecutive Schedules elements, which are collected back into the
                ' array when read. A Nothing array writes no Schedules elements.
                Return Me.schedulesField
            End Get
            Set
                ' The setter keeps the caller's array itself, not a copy, so later changes to that
                ' array's items are visible through this property.
                Me.schedulesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class Schedule
        
        ''' <summary>
        ''' One offered slot. Its Date carries the calendar day, while Day holds separate text;
        ''' nothing here keeps the two in agreement, so a mismatched pair is passed through
        ''' unchanged.
        ''' </summary>
        Private dateField As Date
        
        Private dayField As String
        
        Private timeCodeField As String
        
        ''' <summary>
        ''' TimeDescription sits alongside TimeCode with no link between them; either may be Nothing
        ''' and is then omitted independently.
        ''' </summary>
        Private timeDescriptionField As String
        
        ''' <summary>
        ''' Unlike RequestedSchedule, Points has no Specified flag here, so a Points element is
        ''' always written, holding 0 when the value was never set.
        ''' </summary>
        Private pointsField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [Date]() As Date
            Get
                ' Serialized as xs:date, so only the day part round-trips; comparing two Schedule
                ' dates therefore compares days, never times.
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Day() As String
            Get
                Return Me.dayField
            End Get
            Set
                Me.dayField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeCode() As String
            Get
                Return Me.timeCodeField
            End Get
            Set
                Me.timeCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeDescription() As String
            Get
                Return Me.timeDescriptionField
            End Get
            Set
                Me.timeDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Points() As Integer
            Get
                ' Because this Points is always emitted, a reader cannot tell a returned 0 from a
                ' value that was never set.
                Return Me.pointsField
            End Get
            Set
                Me.pointsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class InstallSchedule
        
        ''' <summary>
        ''' Install slot details attached to an order result. ScheduleDate is serialized as xs:date,
        ''' and with no Specified flag it is always present, defaulting to 0001-01-01 if never set.
        ''' </summary>
        Private scheduleDateField As Date
        
        ''' <summary>
        ''' PoolTimeSlot and AvailabilitySts are plain strings passed through untouched; a Nothing
        ''' value omits its element.
        ''' </summary>
        Private poolTimeSlotField As String
        
        Private availabilityStsField As String
        
        ''' <summary>
        ''' Points has no Specified companion, so the element is always written, holding 0 when
        ''' unset.
        ''' </summary>
        Private pointsField As Integer
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ScheduleDate() As Date
            Get
                ' Only the calendar day is kept on the wire; a stored time of day is discarded
                ' when written and reads back as midnight.
                Return Me.scheduleDateField
            End Get
            Set
                Me.scheduleDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PoolTimeSlot() As String
            Get
                Return Me.poolTimeSlotField
            End Get
            Set
                Me.poolTimeSlotField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AvailabilitySts() As String
            Get
                Return Me.availabilityStsField
            End Get
            Set
                Me.availabilityStsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Points() As Integer
            Get
                Return Me.pointsField
            End Get
            Set
                Me.pointsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class AddOrderResult
        
        ''' <summary>
        ''' Result of adding an order. Elements are written in the order the properties are
        ''' declared: AccountId, WorkOrderNumber, Services, TimeZone, Schedules, then
        ''' ScheduleInstall, so reordering the properties changes the XML the serializer produces.
        ''' </summary>
        Private accountIdField As String
        
        Private workOrderNumberField As String
        
        ''' <summary>
        ''' Services, like Schedules below, is a flattened array: each Service becomes a sibling
        ''' Services element without a container.
        ''' </summary>
        Private servicesField() As Service
        
        Private timeZoneField As String
        
        ''' <summary>
        ''' Holds the same Schedule type as GetOrderScheduleResult, so slot data from either call
        ''' can be handled by the same code.
        ''' </summary>
        Private schedulesField() As Schedule
        
        ''' <summary>
        ''' Typed as InstallSchedule even though the property is named ScheduleInstall and a
        ''' separate ScheduleInstall class also exists; the element takes the property's name while
        ''' its content follows InstallSchedule's members, ScheduleDate, PoolTimeSlot,
        ''' AvailabilitySts and Points.
        ''' </summary>
        Private scheduleInstallField As InstallSchedule
        
        '''<remarks/>
        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set
                Me.accountIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WorkOrderNumber() As String
            Get
                Return Me.workOrderNumberField
            End Get
            Set
                Me.workOrderNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Services")>  _
        Public Property Services() As Service()
            Get
                ' Returns the stored array reference; a response without Services elements leaves
                ' Nothing here, so loop over it only after checking.
                Return Me.servicesField
            End Get
            Set
                Me.servicesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeZone() As String
            Get
                Return Me.timeZoneField
            End Get
            Set
                Me.timeZoneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Schedules")>  _
        Public Property Schedules() As Schedule()
            Get
                ' Each Schedule is written as its own Schedules element; three items mean three
                ' consecutive Schedules elements between the TimeZone and ScheduleInstall
                ' elements.
                Return Me.schedulesField
            End Get
            Set
                Me.schedulesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ScheduleInstall() As InstallSchedule
            Get
                Return Me.scheduleInstallField
            End Get
            Set
                ' Stores the reference as given; setting Nothing removes the ScheduleInstall
                ' element from the output.
                Me.scheduleInstallField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class Service
        
        ''' <summary>
        ''' One service line on an order. LineOfBusiness has no Specified flag, so its element is
        ''' always written, even when the value was never assigned.
        ''' </summary>
        Private lineOfBusinessField As LineOfBusinessType
        
        ''' <summary>
        ''' Occurrence is an Integer paired with occurrenceFieldSpecified, so an occurrence of 0 can
        ''' still be sent explicitly when the flag is True.
        ''' </summary>
        Private occurrenceField As Integer
        
        Private occurrenceFieldSpecified As Boolean
        
        Private occurExtKeyField As String
        
        Private codeField As String
        
        Private functionActionField As String
        
        Private classField As String
        
        Private nonPublishedCodeField As String
        
        Private primaryRateField As String
        
        ''' <summary>
        ''' The sequence numbers and extensions are held as strings, so their text passes through
        ''' unchanged instead of being parsed as numbers.
        ''' </summary>
        Private tNSeqNumField As String
        
        Private tNSeqExtField As String
        
        Private dirSeqNumField As String
        
        Private dirSeqExtField As String
        
        Private telephoneNumberField As String
        
        '''<remarks/>
        Public Property LineOfBusiness() As LineOfBusinessType
            Get
                Return Me.lineOfBusinessField
            End Get
            Set
                Me.lineOfBusinessField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Occurrence() As Integer
            Get
                Return Me.occurrenceField
            End Get
            Set
                ' Setting Occurrence alone does not serialize it; OccurrenceSpecified must also be
                ' True.
                Me.occurrenceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OccurrenceSpecified() As Boolean
            Get
                ' False after reading a Service that had no Occurrence element, in which case
                ' Occurrence reads 0 and should not be trusted.
                Return Me.occurrenceFieldSpecified
            End Get
            Set
                Me.occurrenceFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OccurExtKey() As String
            Get
                Return Me.occurExtKeyField
            End Get
            Set
                ' OccurExtKey is a separate string from Occurrence; nothing ties the two together
                ' or checks that both are present.
                Me.occurExtKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FunctionAction() As String
            Get
                Return Me.functionActionField
            End Get
            Set
                Me.functionActionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [Class]() As String
            Get
                ' The brackets escape the Visual Basic keyword Class; the XML element name is
                ' still Class.
                Return Me.classField
            End Get
            Set
                Me.classField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NonPublishedCode() As String
            Get
                Return Me.nonPublishedCodeField
            End Get
            Set
                Me.nonPublishedCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrimaryRate() As String
            Get
                Return Me.primaryRateField
            End Get
            Set
                ' PrimaryRate is text, not a number, so no rounding or format conversion happens
                ' on the way through.
                Me.primaryRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TNSeqNum() As String
            Get
                Return Me.tNSeqNumField
            End Get
            Set
                Me.tNSeqNumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TNSeqExt() As String
            Get
                Return Me.tNSeqExtField
            End Get
            Set
                Me.tNSeqExtField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DirSeqNum() As String
            Get
                Return Me.dirSeqNumField
            End Get
            Set
                Me.dirSeqNumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DirSeqExt() As String
            Get
                Return Me.dirSeqExtField
            End Get
            Set
                Me.dirSeqExtField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TelephoneNumber() As String
            Get
                ' TelephoneNumber is stored exactly as given; there is no format or length check,
                ' and Nothing omits the element.
                Return Me.telephoneNumberField
            End Get
            Set
                Me.telephoneNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class CsgStatusMessage
        
        ''' <summary>
        ''' Code and Message are two independent strings with no validation; either may be Nothing
        ''' and is then omitted from the XML.
        ''' </summary>
        Private codeField As String
        
        Private messageField As String
        
        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Message() As String
            Get
                ' The message text is returned as received, so formatting or localization is up to
                ' the caller.
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class Result
        
        ''' <summary>
        ''' General call outcome. ReturnCode and Type have no Specified flags, so both elements are
        ''' always written, even when never assigned.
        ''' </summary>
        Private returnCodeField As ResultReturnCode
        
        Private referenceCodeField As String
        
        Private typeField As ResultType
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Unlike the schedule dates, this member has no DataType of date, so it round-trips as a
        ''' full xs:dateTime, keeping the time of day.
        ''' </summary>
        Private dateTimeField As Date
        
        Private sourceField As String
        
        Private serverField As String
        
        ''' <summary>
        ''' ExceptionInfo is a reference that stays Nothing unless set; its element appears only
        ''' when an object is assigned.
        ''' </summary>
        Private exceptionInfoField As ResultExceptionInfo
        
        ''' <summary>
        ''' Status messages are carried as a flat array of CsgStatusMessage; each entry becomes a
        ''' separate StatusMessages element.
        ''' </summary>
        Private statusMessagesField() As CsgStatusMessage
        
        '''<remarks/>
        Public Property ReturnCode() As ResultReturnCode
            Get
                Return Me.returnCodeField
            End Get
            Set
                Me.returnCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferenceCode() As String
            Get
                ' ReferenceCode is plain text, separate from ReturnCode; nothing here relates one
                ' to the other.
                Return Me.referenceCodeField
            End Get
            Set
                Me.referenceCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As ResultType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateTime() As Date
            Get
                ' Inside this class the name DateTime refers to this property, which is why the
                ' field and property are declared with the Date keyword rather than the type name.
                Return Me.dateTimeField
            End Get
            Set
                Me.dateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                Me.sourceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExceptionInfo() As ResultExceptionInfo
            Get
                Return Me.exceptionInfoField
            End Get
            Set
                Me.exceptionInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("StatusMessages")>  _
        Public Property StatusMessages() As CsgStatusMessage()
            Get
                ' Returns the stored array as is; with no StatusMessages elements in a response it
                ' may be Nothing, so check before iterating.
                Return Me.statusMessagesField
            End Get
            Set
                ' Keeps the caller's array reference; later changes to the array's entries show up
                ' in the next serialization.
                Me.statusMessagesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class ScheduleInstall
        
        ''' <summary>
        ''' A date and time-slot pair. SchedDate is xs:date with no Specified flag, so it is always
        ''' written, as 0001-01-01 if never set.
        ''' </summary>
        Private schedDateField As Date
        
        ''' <summary>
        ''' TimeSlot is free text with no link to SchedDate; a Nothing value drops only this
        ''' element.
        ''' </summary>
        Private timeSlotField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property SchedDate() As Date
            Get
                ' Only the day part of the stored value survives serialization.
                Return Me.schedDateField
            End Get
            Set
                Me.schedDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TimeSlot() As String
            Get
                Return Me.timeSlotField
            End Get
            Set
                Me.timeSlotField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class PortInfo
        
        ''' <summary>
        ''' Number-porting details for one service. Every member except CreateNewAcct is a string
        ''' passed through unchanged, and a Nothing string omits its element.
        ''' </summary>
        Private serviceCategoryField As String
        
        Private occurExtKeyField As String
        
        ''' <summary>
        ''' CreateNewAcct has no Specified flag, so the element is always sent; an object that never
        ''' sets it sends False.
        ''' </summary>
        Private createNewAcctField As Boolean
        
        Private assignPortedTNField As String
        
        ''' <summary>
        ''' NPAStd, Exchange and TnLineNbr are held separately; nothing here joins them into one
        ''' number or checks their lengths.
        ''' </summary>
        Private nPAStdField As String
        
        Private exchangeField As String
        
        Private tnLineNbrField As String
        
        Private portingUseField As String
        
        ''' <summary>
        ''' PrevPIC and PrevLPIC hold the same kind of strings as Carrier's members of the same
        ''' names, but the two classes share no state.
        ''' </summary>
        Private prevPICField As String
        
        Private prevLPICField As String
        
        Private tNSeqExtField As String
        
        Private dirSeqExtField As String
        
        '''<remarks/>
        Public Property ServiceCategory() As String
            Get
                Return Me.serviceCategoryField
            End Get
            Set
                Me.serviceCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OccurExtKey() As String
            Get
                Return Me.occurExtKeyField
            End Get
            Set
                Me.occurExtKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreateNewAcct() As Boolean
            Get
                ' Returns False by default, and because the element is always written, a reader
                ' cannot tell an unset value from an explicit False.
                Return Me.createNewAcctField
            End Get
            Set
                Me.createNewAcctField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AssignPortedTN() As String
            Get
                ' AssignPortedTN is text, not a Boolean, so any value, including an empty string,
                ' is passed through without interpretation.
                Return Me.assignPortedTNField
            End Get
            Set
                Me.assignPortedTNField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NPAStd() As String
            Get
                Return Me.nPAStdField
            End Get
            Set
                Me.nPAStdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Exchange() As String
            Get
                Return Me.exchangeField
            End Get
            Set
                Me.exchangeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TnLineNbr() As String
            Get
                Return Me.tnLineNbrField
            End Get
            Set
                Me.tnLineNbrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PortingUse() As String
            Get
                Return Me.portingUseField
            End Get
            Set
                Me.portingUseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrevPIC() As String
            Get
                Return Me.prevPICField
            End Get
            Set
                Me.prevPICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrevLPIC() As String
            Get
                Return Me.prevLPICField
            End Get
            Set
                Me.prevLPICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TNSeqExt() As String
            Get
                Return Me.tNSeqExtField
            End Get
            Set
                Me.tNSeqExtField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DirSeqExt() As String
            Get
                Return Me.dirSeqExtField
            End Get
            Set
                Me.dirSeqExtField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class DirectoryListing
        
        ''' <summary>
        ''' One directory listing for a line. Occurrence pairs with occurrenceFieldSpecified, so its
        ''' element appears only when the flag is True.
        ''' </summary>
        Private occurrenceField As Integer
        
        Private occurrenceFieldSpecified As Boolean
        
        Private occurExtKeyField As String
        
        Private tNSeqNmbrField As String
        
        Private tNSeqExtField As String
        
        Private dirSeqNmbrField As String
        
        Private dirSeqExtField As String
        
        ''' <summary>
        ''' ListingTypeCode, ClassOfService and ListType have no Specified flags, so their elements
        ''' are always written, even when never assigned; only ListingInstructions below can be left
        ''' out.
        ''' </summary>
        Private listingTypeCodeField As DirectoryListingListingTypeCode
        
        Private classOfServiceField As DirectoryListingClassOfService
        
        Private listTypeField As DirectoryListingListType
        
        Private listingInstructionsField As DirectoryListingListingInstructions
        
        ''' <summary>
        ''' Must be True for ListingInstructions to be written; a default object sends no
        ''' ListingInstructions element.
        ''' </summary>
        Private listingInstructionsFieldSpecified As Boolean
        
        Private listingIDCodeField As String
        
        Private listingTitleField As String
        
        Private listingFirstNameField As String
        
        Private listingLastNameField As String
        
        Private listingSpecFilingNameField As String
        
        Private listingTitleofLineageField As String
        
        ''' <summary>
        ''' The effective date has no Specified flag, so it is always written as xs:date, as
        ''' 0001-01-01 when never set.
        ''' </summary>
        Private listingEffectiveDateField As Date
        
        Private listingAdvToDirField As String
        
        ''' <summary>
        ''' Like ProfessionalInd, BusinessDirectMail, PlacementOverride, ListingPrivacyOption,
        ''' Telemarketing and OmitAddressforDA below, this Boolean has a Specified flag, so False
        ''' and not-sent stay distinct.
        ''' </summary>
        Private listingNonSolicitField As Boolean
        
        Private listingNonSolicitFieldSpecified As Boolean
        
        Private listingILECLstgChgdField As String
        
        Private listingLstgCaptionField As String
        
        Private listingFrgnDrctyNameField As String
        
        Private listingHouseBldgNbrField As String
        
        Private listingDirectionalField As String
        
        Private listingStreetNameField As String
        
        Private listingCommunityField As String
        
        Private listingStateField As String
        
        Private listingZipCodeField As String
        
        Private listingZipExtensionField As String
        
        ''' <summary>
        ''' The white and yellow copy counts start at "1" in the constructor; ListingCopiesBusiness
        ''' has no default and starts as Nothing.
        ''' </summary>
        Private listingCopiesWhiteField As String
        
        Private listingCopiesYellowField As String
        
        Private listingCopiesBusinessField As String
        
        Private lineServiceClassField As String
        
        Private tTYLineField As String
        
        Private degreeofIndentationField As String
        
        ''' <summary>
        ''' professionalIndField is sent only while professionalIndFieldSpecified is True.
        ''' </summary>
        Private professionalIndField As Boolean
        
        Private professionalIndFieldSpecified As Boolean
        
        Private businessDirectMailField As Boolean
        
        Private businessDirectMailFieldSpecified As Boolean
        
        Private professionalDesignationField As String
        
        Private alphaListIdField As String
        
        Private placementOverrideField As Boolean
        
        Private placementOverrideFieldSpecified As Boolean
        
        Private listingPrivacyOptionField As Boolean
        
        Private listingPrivacyOptionFieldSpecified As Boolean
        
        Private telemarketingField As Boolean
        
        Private telemarketingFieldSpecified As Boolean
        
        Private omitAddressforDAField As Boolean
        
        Private omitAddressforDAFieldSpecified As Boolean
        
        ''' <summary>
        ''' ServiceBundle is plain text with no default; Nothing omits the element.
        ''' </summary>
        Private serviceBundleField As String
        
        '''<remarks/>
        Public Sub New()
            ' Calls the base constructor first, then seeds the two copy counts before any property
            ' is touched.
            MyBase.New
            ' Seeding "1" keeps the field equal to the DefaultValue of "1" on the property.
            ' XmlSerializer skips an element whose value equals its DefaultValue, so a new listing
            ' sends no ListingCopiesWhite element, and a document without one reads back as "1"
            ' because the constructor already set it.
            Me.listingCopiesWhiteField = "1"
            ' Same rule for yellow copies: setting "2" writes a ListingCopiesYellow element
            ' holding 2, while leaving or setting "1" writes none.
            Me.listingCopiesYellowField = "1"
        End Sub
        
        '''<remarks/>
        Public Property Occurrence() As Integer
            Get
                Return Me.occurrenceField
            End Get
            Set
                Me.occurrenceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OccurrenceSpecified() As Boolean
            Get
                Return Me.occurrenceFieldSpecified
            End Get
            Set
                ' Must be set True alongside Occurrence; otherwise an assigned occurrence is
                ' silently dropped from the XML.
                Me.occurrenceFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OccurExtKey() As String
            Get
                Return Me.occurExtKeyField
            End Get
            Set
                Me.occurExtKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TNSeqNmbr() As String
            Get
                Return Me.tNSeqNmbrField
            End Get
            Set
                Me.tNSeqNmbrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TNSeqExt() As String
            Get
                Return Me.tNSeqExtField
            End Get
            Set
                Me.tNSeqExtField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DirSeqNmbr() As String
            Get
                Return Me.dirSeqNmbrField
            End Get
            Set
                Me.dirSeqNmbrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DirSeqExt() As String
            Get
                Return Me.dirSeqExtField
            End Get
            Set
                Me.dirSeqExtField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingTypeCode() As DirectoryListingListingTypeCode
            Get
                Return Me.listingTypeCodeField
            End Get
            Set
                Me.listingTypeCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClassOfService() As DirectoryListingClassOfService
            Get
                Return Me.classOfServiceField
            End Get
            Set
                Me.classOfServiceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListType() As DirectoryListingListType
            Get
                Return Me.listTypeField
            End Get
            Set
                Me.listTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingInstructions() As DirectoryListingListingInstructions
            Get
                Return Me.listingInstructionsField
            End Get
            Set
                ' Assigning ListingInstructions does not set ListingInstructionsSpecified; both
                ' are needed for the element to appear.
                Me.listingInstructionsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ListingInstructionsSpecified() As Boolean
            Get
                Return Me.listingInstructionsFieldSpecified
            End Get
            Set
                Me.listingInstructionsFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingIDCode() As String
            Get
                Return Me.listingIDCodeField
            End Get
            Set
                Me.listingIDCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingTitle() As String
            Get
                Return Me.listingTitleField
            End Get
            Set
                Me.listingTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingFirstName() As String
            Get
                Return Me.listingFirstNameField
            End Get
            Set
                Me.listingFirstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingLastName() As String
            Get
                Return Me.listingLastNameField
            End Get
            Set
                Me.listingLastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingSpecFilingName() As String
            Get
                Return Me.listingSpecFilingNameField
            End Get
            Set
                Me.listingSpecFilingNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingTitleofLineage() As String
            Get
                Return Me.listingTitleofLineageField
            End Get
            Set
                Me.listingTitleofLineageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ListingEffectiveDate() As Date
            Get
                Return Me.listingEffectiveDateField
            End Get
            Set
                ' Serialized with the date DataType, so any time of day on the stored value is
                ' discarded.
                Me.listingEffectiveDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingAdvToDir() As String
            Get
                Return Me.listingAdvToDirField
            End Get
            Set
                Me.listingAdvToDirField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingNonSolicit() As Boolean
            Get
                Return Me.listingNonSolicitField
            End Get
            Set
                ' Setting True here still writes nothing until ListingNonSolicitSpecified is True.
                Me.listingNonSolicitField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ListingNonSolicitSpecified() As Boolean
            Get
                Return Me.listingNonSolicitFieldSpecified
            End Get
            Set
                ' When reading, set True only if the ListingNonSolicit element was present;
                ' otherwise the False in ListingNonSolicit carries no meaning.
                Me.listingNonSolicitFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingILECLstgChgd() As String
            Get
                Return Me.listingILECLstgChgdField
            End Get
            Set
                Me.listingILECLstgChgdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingLstgCaption() As String
            Get
                Return Me.listingLstgCaptionField
            End Get
            Set
                Me.listingLstgCaptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingFrgnDrctyName() As String
            Get
                Return Me.listingFrgnDrctyNameField
            End Get
            Set
                Me.listingFrgnDrctyNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingHouseBldgNbr() As String
            Get
                Return Me.listingHouseBldgNbrField
            End Get
            Set
                Me.listingHouseBldgNbrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingDirectional() As String
            Get
                Return Me.listingDirectionalField
            End Get
            Set
                Me.listingDirectionalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingStreetName() As String
            Get
                Return Me.listingStreetNameField
            End Get
            Set
                Me.listingStreetNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingCommunity() As String
            Get
                Return Me.listingCommunityField
            End Get
            Set
                Me.listingCommunityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingState() As String
            Get
                Return Me.listingStateField
            End Get
            Set
                Me.listingStateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingZipCode() As String
            Get
                Return Me.listingZipCodeField
            End Get
            Set
                Me.listingZipCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingZipExtension() As String
            Get
                Return Me.listingZipExtensionField
            End Get
            Set
                Me.listingZipExtensionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute("1")>  _
        Public Property ListingCopiesWhite() As String
            Get
                ' Because of the DefaultValue of "1", a value of "1" is never written; any other
                ' non-Nothing value, such as "3", produces the element.
                Return Me.listingCopiesWhiteField
            End Get
            Set
                Me.listingCopiesWhiteField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.ComponentModel.DefaultValueAttribute("1")>  _
        Public Property ListingCopiesYellow() As String
            Get
                ' Same omission rule as the white count: "1" is assumed when the element is
                ' missing, both by the serializer and by the constructor's seed.
                Return Me.listingCopiesYellowField
            End Get
            Set
                Me.listingCopiesYellowField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingCopiesBusiness() As String
            Get
                ' Without a DefaultValue, this count is written whenever it is not Nothing, "1"
                ' included.
                Return Me.listingCopiesBusinessField
            End Get
            Set
                Me.listingCopiesBusinessField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LineServiceClass() As String
            Get
                Return Me.lineServiceClassField
            End Get
            Set
                Me.lineServiceClassField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TTYLine() As String
            Get
                Return Me.tTYLineField
            End Get
            Set
                Me.tTYLineField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DegreeofIndentation() As String
            Get
                Return Me.degreeofIndentationField
            End Get
            Set
                Me.degreeofIndentationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProfessionalInd() As Boolean
            Get
                Return Me.professionalIndField
            End Get
            Set
                ' Writing ProfessionalInd alone does not serialize it; ProfessionalIndSpecified
                ' must be True as well.
                Me.professionalIndField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProfessionalIndSpecified() As Boolean
            Get
                Return Me.professionalIndFieldSpecified
            End Get
            Set
                Me.professionalIndFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BusinessDirectMail() As Boolean
            Get
                Return Me.businessDirectMailField
            End Get
            Set
                Me.businessDirectMailField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BusinessDirectMailSpecified() As Boolean
            Get
                Return Me.businessDirectMailFieldSpecified
            End Get
            Set
                ' False after reading a listing without a BusinessDirectMail element;
                ' BusinessDirectMail then reads False by default only.
                Me.businessDirectMailFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProfessionalDesignation() As String
            Get
                Return Me.professionalDesignationField
            End Get
            Set
                Me.professionalDesignationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AlphaListId() As String
            Get
                Return Me.alphaListIdField
            End Get
            Set
                Me.alphaListIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PlacementOverride() As Boolean
            Get
                Return Me.placementOverrideField
            End Get
            Set
                ' PlacementOverride follows the same flag rule: it is written only when
                ' PlacementOverrideSpecified is True.
                Me.placementOverrideField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PlacementOverrideSpecified() As Boolean
            Get
                Return Me.placementOverrideFieldSpecified
            End Get
            Set
                Me.placementOverrideFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListingPrivacyOption() As Boolean
            Get
                Return Me.listingPrivacyOptionField
            End Get
            Set
                Me.listingPrivacyOptionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ListingPrivacyOptionSpecified() As Boolean
            Get
                Return Me.listingPrivacyOptionFieldSpecified
            End Get
            Set
                ' Governs whether ListingPrivacyOption reaches the XML; leaving it False drops
                ' even an explicit True.
                Me.listingPrivacyOptionFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Telemarketing() As Boolean
            Get
                Return Me.telemarketingField
            End Get
            Set
                Me.telemarketingField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TelemarketingSpecified() As Boolean
            Get
                Return Me.telemarketingFieldSpecified
            End Get
            Set
                ' Telemarketing is written only while this flag is True; on reading, the flag
                ' reports whether the element was present.
                Me.telemarketingFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OmitAddressforDA() As Boolean
            Get
                Return Me.omitAddressforDAField
            End Get
            Set
                Me.omitAddressforDAField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OmitAddressforDASpecified() As Boolean
            Get
                Return Me.omitAddressforDAFieldSpecified
            End Get
            Set
                ' OmitAddressforDA is emitted only when this flag is True; on reading it shows
                ' whether the element was present.
                Me.omitAddressforDAFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceBundle() As String
            Get
                Return Me.serviceBundleField
            End Get
            Set
                Me.serviceBundleField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://provider.example/enterprise/billing/icoms/orders")>  _
    Public Class Carrier
        
        ''' <summary>
        ''' Carrier choice and change details. ServiceOccurence is a string here, unlike the Integer
        ''' Occurrence on Service and DirectoryListing, so its text is carried without conversion.
        ''' </summary>
        Private serviceOccurenceField As String
        
        Private occurExtKeyField As String
        
        Private newPICField As String
        
        Private prevPICField As String
        
        ''' <summary>
        ''' freezePICField, freezeLPICField and lECFreezeField are Booleans without Specified flags,
        ''' so each is always written, as False when unset.
        ''' </summary>
        Private freezePICField As Boolean
        
        ''' <summary>
        ''' The two change-reason members also have no Specified flags, so their elements always
        ''' appear, even when never assigned.
        ''' </summary>
        Private pICChgReasonField As CarrierPICChgReason
        
        Private pICRequestorField As String
        
        Private newLPICField As String
        
        Private prevLPICField As String
        
        Private freezeLPICField As Boolean
        
        Private lPICChgReasonField As CarrierLPICChgReason
        
        ''' <summary>
        ''' The LPIC members mirror the PIC ones field for field; nothing here keeps a new value
        ''' from equalling the previous one.
        ''' </summary>
        Private lPICRequestorField As String
        
        Private lECFreezeField As Boolean
        
        '''<remarks/>
        Public Property ServiceOccurence() As String
            Get
                Return Me.serviceOccurenceField
            End Get
            Set
                Me.serviceOccurenceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OccurExtKey() As String
            Get
                Return Me.occurExtKeyField
            End Get
            Set
                Me.occurExtKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewPIC() As String
            Get
                ' NewPIC and PrevPIC are independent strings; setting one leaves the other
                ' untouched, and a Nothing value omits only its own element.
                Return Me.newPICField
            End Get
            Set
                Me.newPICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrevPIC() As String
            Get
                Return Me.prevPICField
            End Get
            Set
                Me.prevPICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FreezePIC() As Boolean
            Get
                Return Me.freezePICField
            End Get
            Set
                ' Because FreezePIC is always written, an object that never sets it still sends
                ' False.
                Me.freezePICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PICChgReason() As CarrierPICChgReason
            Get
                Return Me.pICChgReasonField
            End Get
            Set
                Me.pICChgReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PICRequestor() As String
            Get
                Return Me.pICRequestorField
            End Get
            Set
                Me.pICRequestorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewLPIC() As String
            Get
                Return Me.newLPICField
            End Get
            Set
                Me.newLPICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrevLPIC() As String
            Get
                Return Me.prevLPICField
            End Get
            Set
                Me.prevLPICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FreezeLPIC() As Boolean
            Get
                Return Me.freezeLPICField
            End Get
            Set
                Me.freezeLPICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LPICChgReason() As CarrierLPICChgReason
            Get
                Return Me.lPICChgReasonField
            End Get
            Set
                ' Returns whatever value was assigned, or the type's default when none was, and
                ' that value is always serialized.
                Me.lPICChgReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LPICRequestor() As String
            Get
                Return Me.lPICRequestorField
            End Get
            Set
                Me.lPICRequestorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LECFreeze() As Boolean
            Get
                Return Me.lECFreezeField
            End Get
            Set
                ' LECFreeze is sent on every serialization, False unless set.
                Me.lECFreezeField = value
            End Set
        End Property
    End Class
    
End Namespace
