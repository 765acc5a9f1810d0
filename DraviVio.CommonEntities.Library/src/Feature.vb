' Models a sellable feature that can hold child features, keyed by string, as its selectable
' choices, along with category enums, pricing, selection limits and text-input settings. The
' constructor keeps the children dictionary as passed and sets each child's PriceDisplay from its
' price. DisplayFunc feeds the debugger display. ToString uses reflection to render simple-typed
' properties as an HTML table, two cells per row, and recurses into Choices so nested features
' become nested tables. Only text, pricing, feature type and selection state have setters.
Imports System.Reflection

''' <summary>
''' The debugger shows DisplayFunc's text for each instance instead of the type name, which keeps
''' dictionaries of features readable while debugging.
''' </summary>
<Serializable(), DebuggerDisplay("Feature: {DisplayFunc}")> _
Public Class Feature

    Private _id As String
    Private _name As String
    Private _category As [Enumerations].GWYCategory
    Private _serviceType As [Enumerations].ServiceType
    Private _featureCategory As [Enumerations].FeatureCategory
    Private _typeofFeature As [Enumerations].GWYFeatureType

    Private _description As String
    Private _price As Decimal
    Private _listPrice As Decimal
    Private _priceFrequency As [Enumerations].PriceFrequency
    Private _priceDisplay As Boolean

    Private _minChoiceSelection As Integer
    Private _maxChoiceSelection As Integer
    Private _minSelection As Integer
    Private _maxSelection As Integer
    ''' <summary>
    ''' Keyed by a string the caller chooses. It is exposed as Choices and is Nothing when the
    ''' constructor receives Nothing.
    ''' </summary>
    Private _children As Dictionary(Of String, Feature)
    Private _selected As Boolean

    ''' <summary>
    ''' Never Nothing after construction, so DisplayFunc's selection count appears for every
    ''' constructed feature.
    ''' </summary>
    Private _choiceSelection As List(Of String)
    Private _maxLength As Integer
    Private _text As String
    Private _inputType As [Enumerations].GwyCustomizationInputType


    ''' <summary>
    ''' Builds one line from the ID, the name and, when present, the counts. A feature with ID A1,
    ''' name Basic, three children and no selection choices shows 'ID A1, Basic 3 Features  0
    ''' Selection Choices '.
    ''' </summary>
    Public ReadOnly Property DisplayFunc() As String

        Get
            Dim sb As New Text.StringBuilder(200)
            sb.Append("ID " & Me._id & ", " & Me._name)
            If (Me._children IsNot Nothing) Then
                sb.Append(" " & Me._children.Count & " Features ")
            End If
            If (Me._choiceSelection IsNot Nothing) Then
                sb.Append(" " & Me._choiceSelection.Count & " Selection Choices ")
            End If

            Return sb.ToString()

        End Get
    End Property

    ''' <summary>
    ''' The optional cSelection list, like children, is kept by reference. Later changes the caller
    ''' makes to either collection show up in this feature.
    ''' </summary>
    Public Sub New(ByVal id As String, _
                   ByVal name As String, _
                   ByVal description As String, _
                   ByVal category As [Enumerations].GWYCategory, _
                   ByVal serviceType As [Enumerations].ServiceType, _
                   ByVal featureCategory As [Enumerations].FeatureCategory, _
                   ByVal featureType As [Enumerations].GWYFeatureType, _
                   ByVal price As Decimal, _
                   ByVal listPrice As Decimal, _
                   ByVal priceFrequency As [Enumerations].PriceFrequency, _
                   ByVal priceDisplay As Boolean, _
                   ByVal children As Dictionary(Of String, Feature), _
                   ByVal minChoiceSelection As Integer, _
                   ByVal maxChoiceSelection As Integer, _
                   ByVal minSelection As Integer, _
                   ByVal maxSelection As Integer, _
                   ByVal text As String, ByVal maxlength As Integer, ByVal inputType As [Enumerations].GwyCustomizationInputType, Optional ByVal cSelection As List(Of String) = Nothing)
        Me._id = id
        Me._name = name
        Me._category = category
        Me._serviceType = serviceType
        Me._featureCategory = featureCategory
        Me._typeofFeature = featureType
        Me._description = description
        Me._price = price
        Me._listPrice = listPrice
        Me._priceDisplay = priceDisplay
        Me._priceFrequency = priceFrequency

        If (Me._children Is Nothing) Then
            Me._children = New Dictionary(Of String, Feature)()
        End If
        Me._children = children
        If (Me._children IsNot Nothing) Then

            ' Changes the caller's own child objects. A child with Price 0 gets PriceDisplay False
            ' and one with Price 4.99 gets True, so the flag a child was built with is replaced
            ' once it is placed under a parent. Entries whose value is Nothing are skipped.
            For Each pair As KeyValuePair(Of String, Feature) In Me._children
                Dim childFeature As Feature = pair.Value
                If (childFeature IsNot Nothing) Then
                    If childFeature.Price = 0 Then
                        childFeature.PriceDisplay = False
                    Else
                        childFeature.PriceDisplay = True
                    End If
                End If
            Next
        End If


        Me._minChoiceSelection = minChoiceSelection
        Me._maxChoiceSelection = maxChoiceSelection
        Me._minSelection = minSelection
        Me._maxSelection = maxSelection

        Me._maxLength = maxlength
        Me._text = text
        Me._inputType = inputType


        ' The selection list starts as the passed list. When none is passed it starts empty, so
        ' DisplayFunc reports 0 selection choices for a new feature.
        If (cSelection IsNot Nothing) Then
            Me._choiceSelection = cSelection
        Else
            Me._choiceSelection = New List(Of String)()
        End If
    End Sub

    Public ReadOnly Property ID() As String
        Get
            Return Me._id
        End Get
    End Property


    Public ReadOnly Property Name() As String
        Get
            Return Me._name
        End Get
    End Property


    Public ReadOnly Property Description() As String
        Get
            Return Me._description
        End Get
    End Property

    Public ReadOnly Property Category() As [Enumerations].GWYCategory
        Get
            Return Me._category
        End Get
    End Property

    Public ReadOnly Property InputType() As [Enumerations].GwyCustomizationInputType
        Get
            Return Me._inputType
        End Get
    End Property


    Public Property Text() As String
        Get
            Return Me._text
        End Get
        Set(ByVal value As String)
            Me._text = value
        End Set
    End Property


    Public ReadOnly Property MaxLength() As Integer
        Get
            Return Me._maxLength
        End Get
    End Property


    ''' <summary>
    ''' Returns the live dictionary, not a copy. Adding or removing entries changes this feature and
    ''' what ToString renders.
    ''' </summary>
    Public ReadOnly Property Choices() As Dictionary(Of String, Feature)
        Get
            Return Me._children
        End Get
    End Property


    Public ReadOnly Property ServiceType() As [Enumerations].ServiceType
        Get
            Return _serviceType
        End Get
    End Property


    Public ReadOnly Property FeatureCategory() As [Enumerations].FeatureCategory
        Get
            Return _featureCategory
        End Get
    End Property


    Public Property FeatureType() As [Enumerations].GWYFeatureType
        Get
            Return _typeofFeature
        End Get
        Set(ByVal value As [Enumerations].GWYFeatureType)
            _typeofFeature = value
        End Set
    End Property


    Public Property Price() As Decimal
        Get
            Return Me._price
        End Get
        Set(ByVal value As Decimal)
            Me._price = value
        End Set
    End Property


    Public Property ListPrice() As Decimal
        Get
            Return Me._listPrice
        End Get
        Set(ByVal value As Decimal)
            Me._listPrice = value
        End Set
    End Property


    Public Property PriceDisplay() As Boolean
        Get
            Return Me._priceDisplay
        End Get
        Set(ByVal value As Boolean)
            Me._priceDisplay = value
        End Set
    End Property


    Public Property PriceFrequency() As [Enumerations].PriceFrequency
        Get
            Return Me._priceFrequency
        End Get
        Set(ByVal value As [Enumerations].PriceFrequency)
            Me._priceFrequency = value
        End Set
    End Property


    Public ReadOnly Property MinChoiceSelection() As Integer
        Get
            Return Me._minChoiceSelection
        End Get
    End Property


    Public ReadOnly Property MaxChoiceSelection() As Integer
        Get
            Return Me._maxChoiceSelection
        End Get
    End Property


    Public ReadOnly Property MinSelection() As Integer
        Get
            Return Me._minSelection
        End Get
    End Property


    Public ReadOnly Property MaxSelection() As Integer
        Get
            Return Me._maxSelection
        End Get
    End Property


    ''' <summary>
    ''' The only field with no constructor parameter. It starts False and changes only through this
    ''' setter.
    ''' </summary>
    Public Property IsSelected() As Boolean
        Get
            Return Me._selected
        End Get
        Set(ByVal value As Boolean)
            Me._selected = value
        End Set
    End Property

    ''' <summary>
    ''' Renders HTML for display. Each child feature is rendered by its own ToString, so the depth
    ''' of the output follows the depth of nesting.
    ''' </summary>
    Public Overrides Function ToString() As String

        Dim sb As New Text.StringBuilder(1000)

        sb.Append("<BR/><H4>Feature " & Me.ID & " " & Me.Name & "</H4>")


        Dim Ft As Type = Me.GetType()

        Dim propCount As Integer = 0

        sb.Append("<table border=1><tr>")

        ' GetProperties returns the public properties, including DisplayFunc, so that text appears
        ' in the table too. Reflection does not guarantee the order in which they come back.
        For Each pType As Reflection.PropertyInfo In Ft.GetProperties()

            Dim info As Reflection.PropertyInfo = Me.GetType.GetProperty(pType.Name)

            ' Primitive, String, Decimal and enum values, such as Price, ListPrice and Category,
            ' are printed; other types fall to the branch below.
            If (info.PropertyType.IsPrimitive OrElse info.PropertyType.Name = "String" OrElse info.PropertyType Is GetType(Decimal) OrElse info.PropertyType.IsEnum) AndAlso info.PropertyType.ToString().IndexOf("Dictionary") = -1 Then

                ' propCount reaches 2 after two cells. The third cell closes the row, opens a new
                ' one and resets the count to 0, and the increment below makes it 1. This gives
                ' rows holding cells 1-2, 3-4 and so on.
                If propCount < 2 Then
                    sb.Append("<td>")
                Else
                    sb.Append("</tr><tr><td>")
                    propCount = 0
                End If

                ' VB's & turns a Nothing value into an empty string, so an unset Text prints as
                ' 'Text (<i>String</i>) : ' with nothing after it.
                sb.Append(pType.Name & " (<i>" & info.PropertyType.Name & "</i>) : " & info.GetValue(Me, Nothing))
                sb.Append("</td>")
                propCount += 1

            ElseIf info Is Nothing Then
            Else

                ' The same two-per-row layout applies to other property types, so a Choices cell
                ' takes a slot even when it renders empty.
                If propCount < 2 Then
                    sb.Append("<td>")
                Else
                    sb.Append("</tr><tr><td>")
                    propCount = 0
                End If


                ' When the value is Nothing, the cell stays empty. The name test upper-cases both
                ' sides, so case does not matter. A generic type's assembly-qualified name
                ' includes its type arguments' names, which lets a Dictionary(Of String, Feature)
                ' match.
                If Not IsNothing(info.GetValue(Me, Nothing)) Then
                    ' Feature will handle its own children the same way as it handles
                    '   its top-level properties, so as not to duplicate that code
                    If Me.GetType.GetProperty(pType.Name).PropertyType.AssemblyQualifiedName.ToUpper().IndexOf("DraviVio.CommonEntities.Library.Feature".ToUpper()) > -1 Then

                        ' Grab the current feature
                        ' This line casts it to a KeyValuePair, allowing
                        '   access to both the key (string) and the value (Feature)
                        For Each choice As KeyValuePair(Of String, Feature) In Me.GetType().GetProperty(pType.Name).GetValue(Me, Nothing)

                            ' Display it
                            If (Not IsNothing(choice)) Then
                                ' KeyValuePair.ToString gives '[key, value]' with value.ToString
                                ' inside. Each child's HTML table therefore appears in brackets
                                ' after its key, and the child renders its own Choices the same
                                ' way.
                                sb.Append(choice.ToString)
                            End If
                        Next

                    End If
                End If

                sb.Append("</td>")
                propCount += 1

            End If

        Next

        ' Closes the last row and the table whatever propCount is, then appends an end marker
        ' carrying the ID.
        sb.Append("</tr></table><BR> End Feature " & Me.ID & "</BR>")

        Return sb.ToString()

    End Function

End Class
