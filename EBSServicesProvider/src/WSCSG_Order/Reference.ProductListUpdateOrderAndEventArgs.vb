' Defines the XML message shapes for a voice product list answer and for an order update request
' and response, plus event-argument classes that hand back the results of asynchronous order
' calls. Each data class is a set of private fields behind plain get/set properties, with
' attributes that tell XmlSerializer how each property maps to an element; no class validates,
' defaults or cross-checks its values. Request data runs from UpdateOrderRequest down through its
' Items, Job (with Alerts) and Equipment arrays, and response data runs from UpdateOrderResponse
' through OrderResult into items, jobs with schedules, and equipment. Each event-argument class is
' built from a results array and exposes its first entry only after checking for an error or a
' cancellation.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSCSG_Order

    ''' <summary>
    ''' Holds the list part of a voice product list response: a declared count plus the repeated
    ''' Product entries. AnonymousType:=True maps the class to an unnamed schema type nested inside
    ''' its parent element, so the class name never appears in the XML. Renaming the class leaves
    ''' the wire format unchanged, but renaming a property changes the element it reads and writes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class GetAvailableVoiceProductListResponseProductList

        ''' <summary>
        ''' The count arrives as text and is stored independently of productField. Nothing here
        ''' parses it or checks it against the array length, so a payload with Count 3 and two
        ''' Product elements deserializes as Count = "3" and a two-item array.
        ''' </summary>
        Private countField As String

        ''' <summary>
        ''' XmlSerializer leaves this Nothing, not an empty array, when the XML contains no Product
        ''' elements, so callers must test for Nothing before looping or reading Length.
        ''' </summary>
        Private productField() As GetAvailableVoiceProductListResponseProductListProduct

        ''' <summary>
        ''' DataType nonNegativeInteger gives the schema type of the element while the CLR type
        ''' stays String. Any numeric use, such as Integer.Parse("12"), is up to the caller, and a
        ''' value like "-1" or "abc" is simply stored as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Property Count() As String
            Get
                ' Returns the stored array itself, not a copy, so a caller that changes its
                ' elements changes what this object will later serialize.
                Return Me.countField
            End Get
            Set(ByVal value As String)
                Me.countField = value
            End Set
        End Property

        ''' <summary>
        ''' Naming the element Product with no array wrapper makes every entry a sibling Product
        ''' element directly inside the list element. Unqualified writes and expects those child
        ''' elements without a namespace, unlike Count, which takes the type's namespace; changing
        ''' Form changes which elements the serializer will match.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Product", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Product() As GetAvailableVoiceProductListResponseProductListProduct()
            Get
                Return Me.productField
            End Get
            Set(ByVal value As GetAvailableVoiceProductListResponseProductListProduct())
                Me.productField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes one offered product: identifying codes, catalog identifiers and text descriptors,
    ''' plus two nested collections, Child and Parameter. Each collection has its own count property
    ''' that is stored separately from its array and is never reconciled with it. The scalar
    ''' elements carry no Form setting and so sit in the type's namespace, while the two repeated
    ''' elements are written unqualified; keep that mix when adding members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class GetAvailableVoiceProductListResponseProductListProduct

        ''' <summary>
        ''' Plain text with no attribute, so it maps to an element named Code and accepts any
        ''' string, including Nothing, which the serializer omits on output.
        ''' </summary>
        Private codeField As String

        ''' <summary>
        ''' Both catalog identifiers are text marked nonNegativeInteger; this field and
        ''' catalogIdentifierField are never compared or copied into one another here.
        ''' </summary>
        Private availableCatalogIdentifierField As String

        Private catalogIdentifierField As String

        ''' <summary>
        ''' The descriptive fields below are free text; the class enforces no length or fixed set of
        ''' values.
        ''' </summary>
        Private longDescriptionField As String

        Private inventoryTypeField As String

        Private serviceTypeField As String

        Private serviceCategoryField As String

        ''' <summary>
        ''' Like Count on the list class, this is a declared figure kept as text and not derived
        ''' from childField, so it can disagree with the actual number of Child elements.
        ''' </summary>
        Private childCountField As String

        ''' <summary>
        ''' Nothing when the product has no Child elements in the XML; an empty array is not created
        ''' for you.
        ''' </summary>
        Private childField() As GetAvailableVoiceProductListResponseProductListProductChild

        ''' <summary>
        ''' Declared number of parameters, stored as text and independent of parameterField's
        ''' length.
        ''' </summary>
        Private parameterCountField As String

        ''' <summary>
        ''' Nothing when no Parameter elements are present, so code walking a product's parameters
        ''' needs a Nothing check first.
        ''' </summary>
        Private parameterField() As GetAvailableVoiceProductListResponseProductListProductParameter

        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set(ByVal value As String)
                Me.codeField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized with the nonNegativeInteger schema type but held as a String, so leading
        ''' zeros or other text come through exactly as sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Property AvailableCatalogIdentifier() As String
            Get
                Return Me.availableCatalogIdentifierField
            End Get
            Set(ByVal value As String)
                Me.availableCatalogIdentifierField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Property CatalogIdentifier() As String
            Get
                Return Me.catalogIdentifierField
            End Get
            Set(ByVal value As String)
                Me.catalogIdentifierField = value
            End Set
        End Property

        Public Property LongDescription() As String
            Get
                Return Me.longDescriptionField
            End Get
            Set(ByVal value As String)
                Me.longDescriptionField = value
            End Set
        End Property

        Public Property InventoryType() As String
            Get
                Return Me.inventoryTypeField
            End Get
            Set(ByVal value As String)
                Me.inventoryTypeField = value
            End Set
        End Property

        Public Property ServiceType() As String
            Get
                Return Me.serviceTypeField
            End Get
            Set(ByVal value As String)
                Me.serviceTypeField = value
            End Set
        End Property

        Public Property ServiceCategory() As String
            Get
                Return Me.serviceCategoryField
            End Get
            Set(ByVal value As String)
                Me.serviceCategoryField = value
            End Set
        End Property

        ''' <summary>
        ''' Typed for the schema as nonNegativeInteger; reading it as a number (for example "4" to
        ''' 4) must be done by the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Property ChildCount() As String
            Get
                Return Me.childCountField
            End Get
            Set(ByVal value As String)
                Me.childCountField = value
            End Set
        End Property

        ''' <summary>
        ''' Each array entry becomes its own Child element, unqualified, directly under the product
        ''' element, with no enclosing list element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Child", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Child() As GetAvailableVoiceProductListResponseProductListProductChild()
            Get
                Return Me.childField
            End Get
            Set(ByVal value As GetAvailableVoiceProductListResponseProductListProductChild())
                Me.childField = value
            End Set
        End Property

        ''' <summary>
        ''' Marked as a nonNegativeInteger for the schema only; nothing ties it to the Parameter
        ''' array below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Property ParameterCount() As String
            Get
                Return Me.parameterCountField
            End Get
            Set(ByVal value As String)
                Me.parameterCountField = value
            End Set
        End Property

        ''' <summary>
        ''' Each entry maps to a separate unqualified Parameter element; on output, a Nothing array
        ''' writes no Parameter elements at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Parameter", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Parameter() As GetAvailableVoiceProductListResponseProductListProductParameter()
            Get
                Return Me.parameterField
            End Get
            Set(ByVal value As GetAvailableVoiceProductListResponseProductListProductParameter())
                Me.parameterField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One child entry of a product: a catalog identifier plus Required and RepeatCount values, all
    ''' kept as text and all serialized in the type's namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class GetAvailableVoiceProductListResponseProductListProductChild

        Private catalogIdentifierField As String

        ''' <summary>
        ''' Held as text, not Boolean, so whatever literal the XML carries (for instance "true" or
        ''' "1") is kept as is and callers must interpret it themselves.
        ''' </summary>
        Private requiredField As String

        ''' <summary>
        ''' Text marked nonNegativeInteger; a value such as "0" stays the string "0" and is not
        ''' checked for range.
        ''' </summary>
        Private repeatCountField As String

        ''' <summary>
        ''' Same mapping as the product's catalog identifier: the schema type is nonNegativeInteger,
        ''' the CLR type is String.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Property CatalogIdentifier() As String
            Get
                Return Me.catalogIdentifierField
            End Get
            Set(ByVal value As String)
                Me.catalogIdentifierField = value
            End Set
        End Property

        Public Property Required() As String
            Get
                Return Me.requiredField
            End Get
            Set(ByVal value As String)
                Me.requiredField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Property RepeatCount() As String
            Get
                Return Me.repeatCountField
            End Get
            Set(ByVal value As String)
                Me.repeatCountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One parameter of a product: identifier, name, description, three text flags, and two
    ''' repeated collections of constraints and selection options. Identifier is the one scalar
    ''' element here with an explicit Unqualified form; the other scalars take the type's namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class GetAvailableVoiceProductListResponseProductListProductParameter

        ''' <summary>
        ''' Identifier text; its element is written without a namespace and marked
        ''' nonNegativeInteger.
        ''' </summary>
        Private identifierField As String

        Private nameField As String

        Private descriptionField As String

        ''' <summary>
        ''' The three flags below are strings, so the serializer keeps their exact text and any
        ''' true/false reading is done by the caller.
        ''' </summary>
        Private requiredField As String

        Private repeatableField As String

        Private restrictedField As String

        ''' <summary>
        ''' Nothing when the parameter has no Constraint elements.
        ''' </summary>
        Private constraintField() As GetAvailableVoiceProductListResponseProductListProductParameterConstraint

        ''' <summary>
        ''' Nothing when no SelectionOption elements are present; callers offering choices must
        ''' handle that case.
        ''' </summary>
        Private selectionOptionField() As GetAvailableVoiceProductListResponseProductListProductParameterSelectionOption

        ''' <summary>
        ''' Combines Unqualified with nonNegativeInteger: the element is written without a namespace
        ''' and typed as an integer in the schema while stored as text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="nonNegativeInteger")> _
        Public Property Identifier() As String
            Get
                Return Me.identifierField
            End Get
            Set(ByVal value As String)
                Me.identifierField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        Public Property Required() As String
            Get
                Return Me.requiredField
            End Get
            Set(ByVal value As String)
                Me.requiredField = value
            End Set
        End Property

        Public Property Repeatable() As String
            Get
                Return Me.repeatableField
            End Get
            Set(ByVal value As String)
                Me.repeatableField = value
            End Set
        End Property

        Public Property Restricted() As String
            Get
                Return Me.restrictedField
            End Get
            Set(ByVal value As String)
                Me.restrictedField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated, unqualified Constraint elements sit directly under the parameter element; each
        ''' carries only a description.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Constraint", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property Constraint() As GetAvailableVoiceProductListResponseProductListProductParameterConstraint()
            Get
                Return Me.constraintField
            End Get
            Set(ByVal value As GetAvailableVoiceProductListResponseProductListProductParameterConstraint())
                Me.constraintField = value
            End Set
        End Property

        ''' <summary>
        ''' Each option becomes its own unqualified SelectionOption element with no wrapper; order
        ''' in the array follows document order when read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SelectionOption", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property SelectionOption() As GetAvailableVoiceProductListResponseProductListProductParameterSelectionOption()
            Get
                Return Me.selectionOptionField
            End Get
            Set(ByVal value As GetAvailableVoiceProductListResponseProductListProductParameterSelectionOption())
                Me.selectionOptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries a single free-text description for one constraint on a parameter; it holds no rule
    ''' of its own that code could evaluate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class GetAvailableVoiceProductListResponseProductListProductParameterConstraint

        Private descriptionField As String

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One selectable option for a parameter: identifier, value, description and two text flags,
    ''' all strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class GetAvailableVoiceProductListResponseProductListProductParameterSelectionOption

        ''' <summary>
        ''' Identifier text, written unqualified and marked nonNegativeInteger like the parameter's
        ''' own identifier.
        ''' </summary>
        Private identifierField As String

        Private valueField As String

        Private descriptionField As String

        ''' <summary>
        ''' Flag kept as raw text; nothing here ensures that at most one option in a parameter's
        ''' array is marked as the default.
        ''' </summary>
        Private defaultField As String

        Private randomDisplayField As String

        ''' <summary>
        ''' Same mapping as Parameter.Identifier: no namespace on the element, integer schema type,
        ''' String storage.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="nonNegativeInteger")> _
        Public Property Identifier() As String
            Get
                Return Me.identifierField
            End Get
            Set(ByVal value As String)
                Me.identifierField = value
            End Set
        End Property

        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        ''' <summary>
        ''' Brackets let the VB keyword Default serve as a property name; the element name stays
        ''' Default.
        ''' </summary>
        Public Property [Default]() As String
            Get
                Return Me.defaultField
            End Get
            Set(ByVal value As String)
                Me.defaultField = value
            End Set
        End Property

        Public Property RandomDisplay() As String
            Get
                Return Me.randomDisplayField
            End Get
            Set(ByVal value As String)
                Me.randomDisplayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Top-level request for updating an order: a header object, order and account identifiers,
    ''' status and scheduling text, several repeated string lists, and three repeated child
    ''' collections for items, jobs and equipment. Every scalar is text, so date and time values
    ''' must already be formatted by the caller. A field left as Nothing produces no element, which
    ''' lets a caller send only the parts it is changing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderRequest

        ''' <summary>
        ''' Nested header object; when left as Nothing the serializer writes no header element at
        ''' all.
        ''' </summary>
        Private csgHeaderInfoField As CsgHeaderInfo

        Private orderIdField As String

        Private customerTypeField As String

        Private accountIdField As String

        Private accountHandshakeIDField As String

        Private accountTypeField As String

        ''' <summary>
        ''' Uses the same RequestedFunction type that each item, job and equipment entry carries, so
        ''' an action can be given for the account as a whole and separately for each line.
        ''' </summary>
        Private accountRequestedFunctionField As RequestedFunction

        ''' <summary>
        ''' Each string becomes its own Reasons element; Nothing writes none, and an empty array
        ''' also writes none.
        ''' </summary>
        Private reasonsField() As String

        Private statusField As String

        Private salesRepresentativeField As String

        Private campaignField As String

        ''' <summary>
        ''' The due and completion fields below are plain text, so no date parsing, time zone
        ''' handling or format check happens in this class.
        ''' </summary>
        Private dueDateField As String

        Private completionDateField As String

        Private completionTimeField As String

        ''' <summary>
        ''' Each resolution is written as a separate Resolutions element, in array order.
        ''' </summary>
        Private resolutionsField() As String

        Private provisioningMethodField As String

        ''' <summary>
        ''' Comments and standardCommentField are separate lists that map to different repeated
        ''' elements and are never merged.
        ''' </summary>
        Private commentsField() As String

        Private standardCommentField() As String

        ''' <summary>
        ''' Each UpdateOrderRequestItems entry is written as one element named Items, so the plural
        ''' name appears once per entry rather than as a wrapper.
        ''' </summary>
        Private itemsField() As UpdateOrderRequestItems

        ''' <summary>
        ''' Each job becomes one element named Job; a Nothing array leaves jobs out of the request.
        ''' </summary>
        Private jobField() As UpdateOrderRequestJob

        ''' <summary>
        ''' Each equipment entry is written as its own Equipment element.
        ''' </summary>
        Private equipmentField() As UpdateOrderRequestEquipment

        ''' <summary>
        ''' Returns the header object by reference, so changes through the returned object show up
        ''' in the next serialization of this request.
        ''' </summary>
        Public Property CsgHeaderInfo() As CsgHeaderInfo
            Get
                Return Me.csgHeaderInfoField
            End Get
            Set(ByVal value As CsgHeaderInfo)
                Me.csgHeaderInfoField = value
            End Set
        End Property

        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set(ByVal value As String)
                Me.orderIdField = value
            End Set
        End Property

        Public Property CustomerType() As String
            Get
                Return Me.customerTypeField
            End Get
            Set(ByVal value As String)
                Me.customerTypeField = value
            End Set
        End Property

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set(ByVal value As String)
                Me.accountIdField = value
            End Set
        End Property

        Public Property AccountHandshakeID() As String
            Get
                Return Me.accountHandshakeIDField
            End Get
            Set(ByVal value As String)
                Me.accountHandshakeIDField = value
            End Set
        End Property

        Public Property AccountType() As String
            Get
                Return Me.accountTypeField
            End Get
            Set(ByVal value As String)
                Me.accountTypeField = value
            End Set
        End Property

        Public Property AccountRequestedFunction() As RequestedFunction
            Get
                Return Me.accountRequestedFunctionField
            End Get
            Set(ByVal value As RequestedFunction)
                Me.accountRequestedFunctionField = value
            End Set
        End Property

        ''' <summary>
        ''' Names every array entry Reasons with no wrapper element; for example {"A", "B"} becomes
        ''' two Reasons elements holding A and B.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Reasons")> _
        Public Property Reasons() As String()
            Get
                Return Me.reasonsField
            End Get
            Set(ByVal value As String())
                Me.reasonsField = value
            End Set
        End Property

        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As String)
                Me.statusField = value
            End Set
        End Property

        Public Property SalesRepresentative() As String
            Get
                Return Me.salesRepresentativeField
            End Get
            Set(ByVal value As String)
                Me.salesRepresentativeField = value
            End Set
        End Property

        Public Property Campaign() As String
            Get
                Return Me.campaignField
            End Get
            Set(ByVal value As String)
                Me.campaignField = value
            End Set
        End Property

        ''' <summary>
        ''' Accepts any string, so the value is sent exactly as set, whatever its format.
        ''' </summary>
        Public Property DueDate() As String
            Get
                Return Me.dueDateField
            End Get
            Set(ByVal value As String)
                Me.dueDateField = value
            End Set
        End Property

        Public Property CompletionDate() As String
            Get
                Return Me.completionDateField
            End Get
            Set(ByVal value As String)
                Me.completionDateField = value
            End Set
        End Property

        Public Property CompletionTime() As String
            Get
                Return Me.completionTimeField
            End Get
            Set(ByVal value As String)
                Me.completionTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated Resolutions elements, one per string, written in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Resolutions")> _
        Public Property Resolutions() As String()
            Get
                Return Me.resolutionsField
            End Get
            Set(ByVal value As String())
                Me.resolutionsField = value
            End Set
        End Property

        Public Property ProvisioningMethod() As String
            Get
                Return Me.provisioningMethodField
            End Get
            Set(ByVal value As String)
                Me.provisioningMethodField = value
            End Set
        End Property

        ''' <summary>
        ''' One Comments element per string; this is distinct from the job-level Comments array on
        ''' UpdateOrderRequestJob.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Comments")> _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set(ByVal value As String())
                Me.commentsField = value
            End Set
        End Property

        ''' <summary>
        ''' One StandardComment element per string, kept separate from Comments.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StandardComment")> _
        Public Property StandardComment() As String()
            Get
                Return Me.standardCommentField
            End Get
            Set(ByVal value As String())
                Me.standardCommentField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated Items elements directly under the request; entries that are Nothing inside the
        ''' array are skipped by the serializer.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Items")> _
        Public Property Items() As UpdateOrderRequestItems()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value As UpdateOrderRequestItems())
                Me.itemsField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated Job elements; the response side uses the name Jobs, so request and response
        ''' arrays are not interchangeable.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Job")> _
        Public Property Job() As UpdateOrderRequestJob()
            Get
                Return Me.jobField
            End Get
            Set(ByVal value As UpdateOrderRequestJob())
                Me.jobField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated Equipment elements directly under the request element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Equipment")> _
        Public Property Equipment() As UpdateOrderRequestEquipment()
            Get
                Return Me.equipmentField
            End Get
            Set(ByVal value As UpdateOrderRequestEquipment())
                Me.equipmentField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One service line in an update request: line of business, service and bill codes, a handshake
    ''' id, quantity, phone number, outlet, discount code and the function to apply to this line.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderRequestItems

        Private lineOfBusinessField As String

        Private serviceIdentifierField As String

        Private handshakeIdField As String

        Private serviceBillCodeField As String

        Private packageCodeField As String

        ''' <summary>
        ''' Quantity is text, so "2" and "02" are both passed through unchanged and no
        ''' positive-number rule is applied.
        ''' </summary>
        Private quantityField As String

        ''' <summary>
        ''' Stored without any format or digit check.
        ''' </summary>
        Private telephoneNumberField As String

        Private outletField As String

        Private discountCodeField As String

        ''' <summary>
        ''' Per-item action, kept separately from the account-level value on UpdateOrderRequest.
        ''' </summary>
        Private requestedFunctionField As RequestedFunction

        Public Property LineOfBusiness() As String
            Get
                Return Me.lineOfBusinessField
            End Get
            Set(ByVal value As String)
                Me.lineOfBusinessField = value
            End Set
        End Property

        Public Property ServiceIdentifier() As String
            Get
                Return Me.serviceIdentifierField
            End Get
            Set(ByVal value As String)
                Me.serviceIdentifierField = value
            End Set
        End Property

        ''' <summary>
        ''' Handshake ids appear on request items, jobs and response items; these classes store them
        ''' but never match one against another.
        ''' </summary>
        Public Property HandshakeId() As String
            Get
                Return Me.handshakeIdField
            End Get
            Set(ByVal value As String)
                Me.handshakeIdField = value
            End Set
        End Property

        Public Property ServiceBillCode() As String
            Get
                Return Me.serviceBillCodeField
            End Get
            Set(ByVal value As String)
                Me.serviceBillCodeField = value
            End Set
        End Property

        Public Property PackageCode() As String
            Get
                Return Me.packageCodeField
            End Get
            Set(ByVal value As String)
                Me.packageCodeField = value
            End Set
        End Property

        Public Property Quantity() As String
            Get
                Return Me.quantityField
            End Get
            Set(ByVal value As String)
                Me.quantityField = value
            End Set
        End Property

        Public Property TelephoneNumber() As String
            Get
                Return Me.telephoneNumberField
            End Get
            Set(ByVal value As String)
                Me.telephoneNumberField = value
            End Set
        End Property

        Public Property Outlet() As String
            Get
                Return Me.outletField
            End Get
            Set(ByVal value As String)
                Me.outletField = value
            End Set
        End Property

        Public Property DiscountCode() As String
            Get
                Return Me.discountCodeField
            End Get
            Set(ByVal value As String)
                Me.discountCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Property and type share the name RequestedFunction; inside this class the As clause
        ''' still resolves to the type.
        ''' </summary>
        Public Property RequestedFunction() As RequestedFunction
            Get
                Return Me.requestedFunctionField
            End Get
            Set(ByVal value As RequestedFunction)
                Me.requestedFunctionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One job in an update request: sequence, handshake id, status, technician details, repeated
    ''' alerts, resolution codes and comments, and the function to apply to the job.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderRequestJob

        ''' <summary>
        ''' Sequence is text; the class neither orders jobs by it nor checks for duplicates across a
        ''' request's Job array.
        ''' </summary>
        Private sequenceField As String

        Private handshakeIdField As String

        Private statusField As String

        Private technicianField As String

        Private technicianTypeField As String

        ''' <summary>
        ''' Nothing when the job carries no alerts; otherwise each entry becomes an Alerts element.
        ''' </summary>
        Private alertsField() As UpdateOrderRequestJobAlerts

        ''' <summary>
        ''' One ResolutionCodes element per string, kept apart from the order-level Resolutions
        ''' list.
        ''' </summary>
        Private resolutionCodesField() As String

        ''' <summary>
        ''' Job-level comments, written inside the Job element rather than at the order level.
        ''' </summary>
        Private commentsField() As String

        Private requestedFunctionField As RequestedFunction

        Public Property Sequence() As String
            Get
                Return Me.sequenceField
            End Get
            Set(ByVal value As String)
                Me.sequenceField = value
            End Set
        End Property

        Public Property HandshakeId() As String
            Get
                Return Me.handshakeIdField
            End Get
            Set(ByVal value As String)
                Me.handshakeIdField = value
            End Set
        End Property

        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As String)
                Me.statusField = value
            End Set
        End Property

        Public Property Technician() As String
            Get
                Return Me.technicianField
            End Get
            Set(ByVal value As String)
                Me.technicianField = value
            End Set
        End Property

        Public Property TechnicianType() As String
            Get
                Return Me.technicianTypeField
            End Get
            Set(ByVal value As String)
                Me.technicianTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' Each name/value pair is written as its own Alerts element under the job, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Alerts")> _
        Public Property Alerts() As UpdateOrderRequestJobAlerts()
            Get
                Return Me.alertsField
            End Get
            Set(ByVal value As UpdateOrderRequestJobAlerts())
                Me.alertsField = value
            End Set
        End Property

        ''' <summary>
        ''' Repeated ResolutionCodes elements, one per string, with no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ResolutionCodes")> _
        Public Property ResolutionCodes() As String()
            Get
                Return Me.resolutionCodesField
            End Get
            Set(ByVal value As String())
                Me.resolutionCodesField = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same element name, Comments, as the order level, but appears inside each Job
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Comments")> _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set(ByVal value As String())
                Me.commentsField = value
            End Set
        End Property

        Public Property RequestedFunction() As RequestedFunction
            Get
                Return Me.requestedFunctionField
            End Get
            Set(ByVal value As RequestedFunction)
                Me.requestedFunctionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A name/value pair of text attached to a job; since alerts are held in an array, the same
    ''' name may appear more than once and nothing here prevents it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderRequestJobAlerts

        Private nameField As String

        Private valueField As String

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(ByVal value As String)
                Me.nameField = value
            End Set
        End Property

        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(ByVal value As String)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One piece of equipment in an update request: model, type, outlet, ownership, MAC address and
    ''' the function to apply to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderRequestEquipment

        Private modelField As String

        Private typeField As String

        Private outletField As String

        Private ownershipField As String

        ''' <summary>
        ''' Free text; no MAC address format is checked here.
        ''' </summary>
        Private mACAddressField As String

        Private requestedFunctionField As RequestedFunction

        Public Property Model() As String
            Get
                Return Me.modelField
            End Get
            Set(ByVal value As String)
                Me.modelField = value
            End Set
        End Property

        ''' <summary>
        ''' Brackets let the keyword Type be used as a property name; the element is still named
        ''' Type.
        ''' </summary>
        Public Property [Type]() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property

        Public Property Outlet() As String
            Get
                Return Me.outletField
            End Get
            Set(ByVal value As String)
                Me.outletField = value
            End Set
        End Property

        Public Property Ownership() As String
            Get
                Return Me.ownershipField
            End Get
            Set(ByVal value As String)
                Me.ownershipField = value
            End Set
        End Property

        Public Property MACAddress() As String
            Get
                Return Me.mACAddressField
            End Get
            Set(ByVal value As String)
                Me.mACAddressField = value
            End Set
        End Property

        Public Property RequestedFunction() As RequestedFunction
            Get
                Return Me.requestedFunctionField
            End Get
            Set(ByVal value As RequestedFunction)
                Me.requestedFunctionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response to an order update: a result object plus an order result holding identifiers,
    ''' status and the resulting items, jobs and equipment.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderResponse

        ''' <summary>
        ''' Nested result object; it arrives as Nothing if the response has no matching element.
        ''' </summary>
        Private resultField As Result

        ''' <summary>
        ''' Order details returned by the service; also Nothing when the element is absent, so check
        ''' before reading its members.
        ''' </summary>
        Private orderResultField As UpdateOrderResponseOrderResult

        ''' <summary>
        ''' The property shares its name with its type Result; in the As clause the name still
        ''' refers to the type.
        ''' </summary>
        Public Property Result() As Result
            Get
                Return Me.resultField
            End Get
            Set(ByVal value As Result)
                Me.resultField = value
            End Set
        End Property

        ''' <summary>
        ''' The brackets are not needed here, and the element name stays OrderResult.
        ''' </summary>
        Public Property [OrderResult]() As UpdateOrderResponseOrderResult
            Get
                Return Me.orderResultField
            End Get
            Set(ByVal value As UpdateOrderResponseOrderResult)
                Me.orderResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Order details from an update response: customer, account, location and order identifiers, an
    ''' order status object, and repeated items, jobs and equipment.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderResponseOrderResult

        Private customerIDField As String

        Private accountIdField As String

        Private locationIdField As String

        Private orderIdField As String

        ''' <summary>
        ''' Nested status object; Nothing when the response carries no status element.
        ''' </summary>
        Private orderStatusField As UpdateOrderResponseOrderResultOrderStatus

        ''' <summary>
        ''' Repeated Items elements, or Nothing if the response lists none.
        ''' </summary>
        Private itemsField() As UpdateOrderResponseOrderResultItems

        ''' <summary>
        ''' Element name is Jobs, one element per entry, unlike the Job name used by the request.
        ''' </summary>
        Private jobsField() As UpdateOrderResponseOrderResultJobs

        ''' <summary>
        ''' Repeated Equipment elements; Nothing when none are returned.
        ''' </summary>
        Private equipmentField() As UpdateOrderResponseOrderResultEquipment

        Public Property CustomerID() As String
            Get
                Return Me.customerIDField
            End Get
            Set(ByVal value As String)
                Me.customerIDField = value
            End Set
        End Property

        Public Property AccountId() As String
            Get
                Return Me.accountIdField
            End Get
            Set(ByVal value As String)
                Me.accountIdField = value
            End Set
        End Property

        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set(ByVal value As String)
                Me.locationIdField = value
            End Set
        End Property

        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set(ByVal value As String)
                Me.orderIdField = value
            End Set
        End Property

        Public Property OrderStatus() As UpdateOrderResponseOrderResultOrderStatus
            Get
                Return Me.orderStatusField
            End Get
            Set(ByVal value As UpdateOrderResponseOrderResultOrderStatus)
                Me.orderStatusField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("Items")> _
        Public Property Items() As UpdateOrderResponseOrderResultItems()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value As UpdateOrderResponseOrderResultItems())
                Me.itemsField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("Jobs")> _
        Public Property Jobs() As UpdateOrderResponseOrderResultJobs()
            Get
                Return Me.jobsField
            End Get
            Set(ByVal value As UpdateOrderResponseOrderResultJobs())
                Me.jobsField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("Equipment")> _
        Public Property Equipment() As UpdateOrderResponseOrderResultEquipment()
            Get
                Return Me.equipmentField
            End Get
            Set(ByVal value As UpdateOrderResponseOrderResultEquipment())
                Me.equipmentField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One item reported back after an update: bill code, handshake id, service identifier and
    ''' begin date, all as text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderResponseOrderResultItems

        Private serviceBillCodeField As String

        ''' <summary>
        ''' Carries a handshake id like the request item does; any pairing of request and response
        ''' lines is left to callers.
        ''' </summary>
        Private handshakeIdField As String

        Private serviceIdentifierField As String

        ''' <summary>
        ''' Begin date as text, not DateTime, so it is not parsed or converted between time zones.
        ''' </summary>
        Private beginDateField As String

        Public Property ServiceBillCode() As String
            Get
                Return Me.serviceBillCodeField
            End Get
            Set(ByVal value As String)
                Me.serviceBillCodeField = value
            End Set
        End Property

        Public Property HandshakeId() As String
            Get
                Return Me.handshakeIdField
            End Get
            Set(ByVal value As String)
                Me.handshakeIdField = value
            End Set
        End Property

        Public Property ServiceIdentifier() As String
            Get
                Return Me.serviceIdentifierField
            End Get
            Set(ByVal value As String)
                Me.serviceIdentifierField = value
            End Set
        End Property

        Public Property BeginDate() As String
            Get
                Return Me.beginDateField
            End Get
            Set(ByVal value As String)
                Me.beginDateField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One job reported back after an update: sequence, identifiers, type and description, status,
    ''' a line-of-business value and a nested schedule.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderResponseOrderResultJobs

        Private sequenceField As String

        ''' <summary>
        ''' The job id and job number are both kept as text and are never derived from each other
        ''' here.
        ''' </summary>
        Private jobIdField As String

        Private handshakeIdField As String

        Private jobNumberField As String

        Private typeField As String

        Private typeDescriptionField As String

        Private statusField As String

        ''' <summary>
        ''' Typed with the LineOfBusinessType type rather than text, unlike the request's
        ''' LineOfBusiness string on items.
        ''' </summary>
        Private lineOfBusinessTypeField As LineOfBusinessType

        ''' <summary>
        ''' Nested schedule object; Nothing when the job has no Schedule element.
        ''' </summary>
        Private scheduleField As UpdateOrderResponseOrderResultJobsSchedule

        Public Property Sequence() As String
            Get
                Return Me.sequenceField
            End Get
            Set(ByVal value As String)
                Me.sequenceField = value
            End Set
        End Property

        Public Property JobId() As String
            Get
                Return Me.jobIdField
            End Get
            Set(ByVal value As String)
                Me.jobIdField = value
            End Set
        End Property

        Public Property HandshakeId() As String
            Get
                Return Me.handshakeIdField
            End Get
            Set(ByVal value As String)
                Me.handshakeIdField = value
            End Set
        End Property

        Public Property JobNumber() As String
            Get
                Return Me.jobNumberField
            End Get
            Set(ByVal value As String)
                Me.jobNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' Bracketed because Type is a keyword; the element name is unchanged.
        ''' </summary>
        Public Property [Type]() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property

        Public Property TypeDescription() As String
            Get
                Return Me.typeDescriptionField
            End Get
            Set(ByVal value As String)
                Me.typeDescriptionField = value
            End Set
        End Property

        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As String)
                Me.statusField = value
            End Set
        End Property

        Public Property LineOfBusinessType() As LineOfBusinessType
            Get
                Return Me.lineOfBusinessTypeField
            End Get
            Set(ByVal value As LineOfBusinessType)
                Me.lineOfBusinessTypeField = value
            End Set
        End Property

        Public Property Schedule() As UpdateOrderResponseOrderResultJobsSchedule
            Get
                Return Me.scheduleField
            End Get
            Set(ByVal value As UpdateOrderResponseOrderResultJobsSchedule)
                Me.scheduleField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Schedule details for a returned job: date, day, time code and time description, all as text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderResponseOrderResultJobsSchedule

        ''' <summary>
        ''' Date is text, so "2" values with different formats would be kept exactly as received and
        ''' not compared as dates.
        ''' </summary>
        Private dateField As String

        Private dayField As String

        ''' <summary>
        ''' The code and its description are stored separately; nothing maps one to the other.
        ''' </summary>
        Private timeCodeField As String

        Private timeDescriptionField As String

        ''' <summary>
        ''' Brackets allow the keyword Date as a property name, and the element is still called
        ''' Date.
        ''' </summary>
        Public Property [Date]() As String
            Get
                Return Me.dateField
            End Get
            Set(ByVal value As String)
                Me.dateField = value
            End Set
        End Property

        Public Property Day() As String
            Get
                Return Me.dayField
            End Get
            Set(ByVal value As String)
                Me.dayField = value
            End Set
        End Property

        Public Property TimeCode() As String
            Get
                Return Me.timeCodeField
            End Get
            Set(ByVal value As String)
                Me.timeCodeField = value
            End Set
        End Property

        Public Property TimeDescription() As String
            Get
                Return Me.timeDescriptionField
            End Get
            Set(ByVal value As String)
                Me.timeDescriptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One equipment entry reported back: MAC address, type, outlet, status and ownership, all as
    ''' text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://rennotor.com/enterprise/billing/csg/orders")> _
    Public Class UpdateOrderResponseOrderResultEquipment

        Private mACAddressField As String

        Private typeField As String

        Private outletField As String

        Private statusField As String

        Private ownershipField As String

        Public Property MACAddress() As String
            Get
                Return Me.mACAddressField
            End Get
            Set(ByVal value As String)
                Me.mACAddressField = value
            End Set
        End Property

        ''' <summary>
        ''' Bracketed to use the keyword Type as a name; it maps to the Type element.
        ''' </summary>
        Public Property [Type]() As String
            Get
                Return Me.typeField
            End Get
            Set(ByVal value As String)
                Me.typeField = value
            End Set
        End Property

        Public Property Outlet() As String
            Get
                Return Me.outletField
            End Get
            Set(ByVal value As String)
                Me.outletField = value
            End Set
        End Property

        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set(ByVal value As String)
                Me.statusField = value
            End Set
        End Property

        Public Property Ownership() As String
            Get
                Return Me.ownershipField
            End Get
            Set(ByVal value As String)
                Me.ownershipField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries the outcome of an asynchronous call whose answer is a GetOrdersResponse. The base
    ''' class exposes Error, Cancelled and UserState; this class adds Result, which reads the first
    ''' entry of the stored results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetOrdersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Stored as given; only index 0 is ever read, so any further entries are ignored.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend scope means only code in this assembly can create these arguments; the base
        ''' constructor keeps the exception, cancel flag and caller state for its Error, Cancelled
        ''' and UserState properties.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Reading Result first calls RaiseExceptionIfNecessary, which throws
        ''' InvalidOperationException when the call was cancelled, or TargetInvocationException with
        ''' Error as the inner exception when it failed, so a handler should test Error and
        ''' Cancelled before touching Result.
        ''' </summary>
        Public ReadOnly Property Result() As GetOrdersResponse
            Get
                Me.RaiseExceptionIfNecessary()
                ' CType throws InvalidCastException if the entry is some other type; a Nothing
                ' entry comes back as Nothing. An empty results array raises
                ' IndexOutOfRangeException here.
                Return CType(Me.results(0), GetOrdersResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern as GetOrdersCompletedEventArgs, but Result casts the first entry to
    ''' AddOrderResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class AddOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only the first entry is used; for example {resp, extra} yields resp and ignores extra.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Available only within this assembly; the exception, cancel flag and user state go
        ''' straight to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' With exception Nothing and cancelled False, Result returns results(0) cast to
        ''' AddOrderResponse; with an exception set, reading Result throws before the array is ever
        ''' touched.
        ''' </summary>
        Public ReadOnly Property Result() As AddOrderResponse
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), AddOrderResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Delivers the outcome of an asynchronous call whose answer is a GetOrderScheduleResponse,
    ''' through the same guarded Result pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GetOrderScheduleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds whatever array the creator supplied; a Nothing array makes Result throw
        ''' NullReferenceException once the error and cancel checks pass.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The error and cancellation checks run on every read of Result, not once, so repeated
        ''' reads on a failed call throw each time.
        ''' </summary>
        Public ReadOnly Property Result() As GetOrderScheduleResponse
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), GetOrderScheduleResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Delivers the outcome of an asynchronous call whose answer is a DeleteOrderResponse, exposed
    ''' through a guarded Result property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")> _
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class DeleteOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only index 0 is read, and it is cast to DeleteOrderResponse.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend constructor: the base class keeps the exception, cancel flag and user state it
        ''' receives.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Throws rather than returning Nothing when the call failed or was cancelled; a successful
        ''' call whose first entry is Nothing still returns Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As DeleteOrderResponse
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), DeleteOrderResponse)
            End Get
        End Property
    End Class

End Namespace
