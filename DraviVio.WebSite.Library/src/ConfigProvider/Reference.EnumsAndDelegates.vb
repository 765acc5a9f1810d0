' Declares value sets and callback signatures shared with a web service client in this namespace.
' The enums carry XML type mappings, so XmlSerializer reads and writes their members by name
' inside that service's XML namespace. Their numbers matter only inside .NET code. The delegates
' are the signatures for handlers of asynchronous call completion events. Each receives the sender
' and an event-argument type holding that call's result.
Namespace ConfigProvider

    ''' <summary>
    ''' Members travel as their names, so renaming one changes the XML text exchanged, and text the
    ''' serializer does not recognise fails to deserialize. Renumbering affects only casts and
    ''' comparisons in process.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute()> _
    Public Enum BillHandlingCode

        ''' <summary>
        ''' Default is a Visual Basic keyword, so the member name is bracketed. It is also the zero
        ''' value that an unset field of this enum holds.
        ''' </summary>
        [Default] = 0

        ePayWithPaperBill = 1

        ePayWithNoPaperBill = 2

        CheckFree = 3
    End Enum

    ''' <summary>
    ''' NotAvailable is 4 here, 11 in DelinquencyStatus and 5 in MonetaryStatus. Converting between
    ''' these enums must go by name, never by casting the number.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute()> _
    Public Enum ConnectStatus

        Normal = 0

        VoluntaryDisconnect = 1

        NonPayAccount = 2

        ChargedOff = 3

        NotAvailable = 4
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute()> _
    Public Enum DelinquencyStatus

        Normal = 0

        OpenNonPayWithEquipment = 1

        VoluntaryDisconnect = 2

        NonPayDisconnect = 3

        PendingNonPay = 4

        PendingChangeOfService = 5

        PayPerViewRestricted = 6

        DowngradeService = 7

        OpenVoluntaryDisconnect = 8

        OpenNonPayEquipmentDisabled = 9

        ChargedOff = 10

        NotAvailable = 11
    End Enum

    ''' <summary>
    ''' A handler attached to the matching completion event must take exactly this sender and
    ''' result-argument pair. The same holds for each delegate below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
    Public Delegate Sub GetAllDocumentsCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllDocumentsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
    Public Delegate Sub GetAllFoldersCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllFoldersCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
    Public Delegate Sub GetProviderSettingsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProviderSettingsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
    Public Delegate Sub GetSignInDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetSignInDataCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
    Public Delegate Sub GetWebConfigCompletedEventHandler(ByVal sender As Object, ByVal e As GetWebConfigCompletedEventArgs)

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute()> _
    Public Enum LineOfBusinessStatus

        Active = 0

        Disconnect = 1

        NeverConnected = 2
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute()> _
    Public Enum LineOfBusinessTypeCSG

        Video = 0

        Data = 1

        Telephony = 2
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute()> _
    Public Enum MonetaryStatus

        Normal = 0

        Delinquent = 1

        CreditOnAccount = 2

        OverPayPerViewLimit = 3

        OverLimitAndDelinquent = 4

        NotAvailable = 5
    End Enum

    ''' <summary>
    ''' Success is 0, so a result whose code was never set reads as success.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute()> _
    Public Enum ResultReturnCode

        Success = 0

        NoDataFound = 1

        InvalidXml = 2

        BusinessRuleNotMet = 3

        Exception = 4

        DatabaseError = 5
    End Enum

    ''' <summary>
    ''' Error is bracketed because it is a Visual Basic keyword.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute()> _
    Public Enum ResultType

        Informational = 0

        [Error] = 1
    End Enum

    ''' <summary>
    ''' The numbers do not follow the names: Site100 is 0 and Site600 is 5. Convert by member name,
    ''' not by deriving the number from the site digits.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute()> _
    Public Enum SiteId1

        Site100 = 0

        Site200 = 1

        Site300 = 2

        Site400 = 3

        Site500 = 4

        Site600 = 5
    End Enum
End Namespace
