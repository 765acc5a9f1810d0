' Holds the business-rule tables used to choose between service plans and to look up feature
' conflicts, dependencies, default choices and exceptional features. Rules owns the keyed tables,
' and the nested classes are the entries stored in them. ServicePlanPriority feeds the
' plan-selection methods, ConflictFeatureRule the conflict lookups, FeatureDependency with
' DependentFeature the dependency lookups, and ExceptionalBehavior the exceptional-feature
' lookups. Plan selection treats a lower SelectionPrioprity as the stronger claim. Several entry
' constructors put a fixed digit in front of the given ID, while the lookups in Rules use the
' caller's key as given and add no prefix.
Imports DraviVio.CommonEntities.Library.Enumerations
''' <summary>
''' Every nested entry class is also Serializable, since binary serialization of a Rules instance
''' walks into the objects held in its dictionaries and list.
''' </summary>
<Serializable()> Public Class Rules

    ''' <summary>
    ''' Keyed by feature ID; GetConflictingFeatures reads it without a Nothing check, so it must not
    ''' be Nothing when that method is called.
    ''' </summary>
    Private m_conflictingFeatures As Dictionary(Of String, ConflictFeatureRule)
    Private m_servicePlansPriority As Dictionary(Of String, ServicePlanPriority)
    Private m_featureDependencies As Dictionary(Of String, FeatureDependency)
    ''' <summary>
    ''' Nothing in this class assigns this field or m_featureDependencies, which is why their
    ''' getters test for Nothing before calling ContainsKey.
    ''' </summary>
    Private m_conflictingChoices As Dictionary(Of String, ConflictFeatureRule)
    Private m_defaults As List(Of String)
    Private m_exceptionalFeatures As Dictionary(Of String, ExceptionalBehavior)

    ''' <summary>
    ''' Only the conflict and priority tables come from the business rules; the defaults and
    ''' exceptional features start empty. Dependencies and conflicting choices stay Nothing.
    ''' </summary>
    Public Sub New(ByVal conflictFeatureList As Dictionary(Of String, ConflictFeatureRule), ByVal priorityList As Dictionary(Of String, ServicePlanPriority))
        Me.m_conflictingFeatures = conflictFeatureList
        Me.m_servicePlansPriority = priorityList
        Me.m_defaults = New List(Of String)
        Me.m_exceptionalFeatures = New Dictionary(Of String, ExceptionalBehavior)
    End Sub

    'It represents the conflicting feautures of a given feature.
    Public Function GetConflictingFeatures(ByVal featureID As String) As List(Of String)
        ' Returns the rule's own list rather than a copy, so a caller's changes alter the stored
        ' rule; an unknown feature gives Nothing, not an empty list.
        If m_conflictingFeatures.ContainsKey(featureID) Then
            Return m_conflictingFeatures(featureID).conflictingFeatures
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' A lone non-Nothing ID wins outright; otherwise the lower SelectionPrioprity wins, and an ID
    ''' with a priority entry beats one without. Priorities 3 and 5 return serviceID1, while a tie
    ''' such as 5 and 5 falls to the Else and returns serviceID2.
    ''' </summary>
    Public Function PriorityServicePlan(ByVal serviceID1 As String, ByVal serviceID2 As String) As String
        If serviceID1 Is Nothing And serviceID2 IsNot Nothing Then
            Return serviceID2
        End If

        If serviceID2 Is Nothing And serviceID1 IsNot Nothing Then
            Return serviceID1
        End If

        If serviceID1 IsNot Nothing And serviceID2 IsNot Nothing Then
            If m_servicePlansPriority IsNot Nothing Then
                If m_servicePlansPriority.ContainsKey(serviceID1) Then
                    If m_servicePlansPriority.ContainsKey(serviceID2) Then
                        If m_servicePlansPriority(serviceID1).SelectionPrioprity < m_servicePlansPriority(serviceID2).SelectionPrioprity Then
                            Return serviceID1
                        Else
                            Return serviceID2
                        End If
                    Else
                        Return serviceID1
                    End If
                Else
                    ' If serviceID1 has no priority entry, serviceID2 wins when it has one. If
                    ' both are Nothing, Nothing is returned.
                    If m_servicePlansPriority.ContainsKey(serviceID2) Then Return serviceID2
                    Return serviceID1
                End If
            Else
                ' With no priority table at all, serviceID1 is returned unchanged.
                Return serviceID1
            End If
        Else
            ' Reached only when both IDs are Nothing, so this returns Nothing.
            Return serviceID1
        End If
    End Function
    ''' <summary>
    ''' Only the dictionary's keys are used and its Integer values are ignored. Every key must have
    ''' an entry in the priority table, because the indexer is used without ContainsKey and a
    ''' missing key throws KeyNotFoundException.
    ''' </summary>
    Public Function PriorityServicePlan(ByVal list As Dictionary(Of String, Integer)) As String
        Dim serviceID As String = String.Empty
        ' Starting at DEFAULT_PRIORITY with a strict comparison means a plan needs a priority
        ' below 9999 to be chosen, so an empty input or one whose priorities are all 9999 or more
        ' returns String.Empty. For priorities 7, 4, 4 the first plan with 4 is kept, because a
        ' later equal value does not replace it.
        Dim priority As Integer = ServicePlanPriority.DEFAULT_PRIORITY

        For Each item In list.Keys
            If priority > m_servicePlansPriority(item).SelectionPrioprity Then
                priority = m_servicePlansPriority(item).SelectionPrioprity
                serviceID = item
            End If
        Next
        Return serviceID
    End Function

    'returns the priority service plan with the least priority given a serviceID list
    Public Function GetPriorityServicePlan(ByVal list As List(Of String)) As String
        Dim serviceID As String = String.Empty
        Dim priority As Integer = ServicePlanPriority.DEFAULT_PRIORITY

        For Each item In list
            ' Unlike the dictionary overload, IDs without a priority entry are skipped instead of
            ' throwing.
            If m_servicePlansPriority.ContainsKey(item) Then
                If priority > m_servicePlansPriority(item).SelectionPrioprity Then
                    priority = m_servicePlansPriority(item).SelectionPrioprity
                    serviceID = item
                End If
            End If
        Next
        Return serviceID
    End Function

    'returns the priority service plan for a given category
    Public Function GetPriorityServicePlan(ByVal category As GWYCategory) As String
        Dim serviceID As String = String.Empty
        ' This overload starts from 99999 rather than DEFAULT_PRIORITY, so a plan with priority
        ' 9999 to 99998 can be chosen here while the other overloads ignore it. A category with no
        ' plan returns String.Empty.
        Dim priority As Integer = 99999

        For Each item In m_servicePlansPriority.Keys
            Dim servicePlan As ServicePlanPriority = m_servicePlansPriority(item)
            ' Ties keep whichever plan the dictionary enumerates first.
            If servicePlan.Category.Equals(category) AndAlso priority > servicePlan.SelectionPrioprity Then
                priority = servicePlan.SelectionPrioprity
                serviceID = item
            End If
        Next
        Return serviceID
    End Function

    'Checks and returns the dependencies of a feature in the list of dependencies created.
    Public Function GetDependentFeatures(ByVal featureID As String) As List(Of FeatureDependency.DependentFeature)
        If Not m_featureDependencies Is Nothing AndAlso m_featureDependencies.ContainsKey(featureID) Then
            Return m_featureDependencies(featureID).DependentFeatures
        Else
            Return Nothing
        End If
    End Function

    'It returns the list of features with their dependencies
    Public Function GetFeatureDependencies() As Dictionary(Of String, FeatureDependency)
        ' Returns the stored dictionary itself, not a copy, so callers must be ready for Nothing.
        Return Me.m_featureDependencies
    End Function

    Public Function GetConflictiongChoices(ByVal choiceID As String) As List(Of String)
        ' Reads conflictingFeatures of a ConflictFeatureRule, so choice conflicts share the entry
        ' type used for feature conflicts.
        If Not m_conflictingChoices Is Nothing AndAlso m_conflictingChoices.ContainsKey(choiceID) Then
            Return m_conflictingChoices(choiceID).conflictingFeatures
        Else
            Return Nothing
        End If
    End Function

    Public Function GetDefaultChoices() As List(Of String)
        ' Returns the live list created empty in the constructor; this class never fills it, so
        ' its contents are whatever callers add through this reference.
        Return Me.m_defaults
    End Function

    Public Function GetExceptionalFeatures() As Dictionary(Of String, ExceptionalBehavior)
        ' This is the same dictionary that IsExceptionalFeature and GetExceptionalBehavior read,
        ' so entries added through this reference are what make those lookups succeed.
        Return M_exceptionalFeatures
    End Function

    'if the item is in the exceptionall list it returns true
    Public Function IsExceptionalFeature(ByVal featureID As String) As Boolean
        ' Dictionary.ContainsKey throws ArgumentNullException for a Nothing featureID.
        If Me.m_exceptionalFeatures.ContainsKey(featureID) Then
            Return True
        Else
            Return False
        End If
    End Function

    'it returns the exceptional behavior object associated with an item
    Public Function GetExceptionalBehavior(ByVal offerID As String) As ExceptionalBehavior
        ' An unknown ID gives Nothing, so callers can test the result directly instead of calling
        ' IsExceptionalFeature first.
        If m_exceptionalFeatures.ContainsKey(offerID) Then
            Return m_exceptionalFeatures(offerID)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Lower SelectionPrioprity means stronger preference in the selection methods of Rules.
    ''' </summary>
    <Serializable()> Public Class ServicePlanPriority ' stores the priority of a service plan in the business rule list
        Private m_serviceID As String
        Private m_category As GWYCategory
        Private m_priority As Integer
        ''' <summary>
        ''' The &amp; operator turns the Byte into text, so the stored ServiceID is the digit 2
        ''' followed by the given ID; for example "X1" becomes "2X1".
        ''' </summary>
        Private Const BASEVAL As Byte = 2
        ''' <summary>
        ''' Public so Rules can use it as the starting ceiling; a plan at or above this value is
        ''' never picked by the overloads that start from it.
        ''' </summary>
        Public Const DEFAULT_PRIORITY As Integer = 9999
        Public Sub New(ByVal serviceID As String, ByVal category As GWYCategory, ByVal priority As Integer)

            Me.m_serviceID = BASEVAL & serviceID
            Me.m_category = category
            Me.m_priority = priority
        End Sub

        Public Property ServiceID() As String
            Get
                Return Me.m_serviceID
            End Get
            Set(ByVal value As String)
                ' The setter stores the value as given, without the prefix the constructor adds.
                Me.m_serviceID = value
            End Set
        End Property

        Public Property Category() As GWYCategory
            Get
                Return Me.m_category
            End Get
            Set(ByVal value As GWYCategory)
                Me.m_category = value
            End Set
        End Property

        Public Property SelectionPrioprity() As Integer
            Get
                Return Me.m_priority
            End Get
            Set(ByVal value As Integer)
                Me.m_priority = value
            End Set
        End Property

    End Class


    <Serializable()> Public Class ConflictFeatureRule

        Private m_featureID As String
        Private m_conflictingFeatures As List(Of String)
        ''' <summary>
        ''' As in ServicePlanPriority, the prefix is added as text, but here it is the digit 4.
        ''' </summary>
        Private Const BASEVAL As Byte = 4
        Public Sub New(ByVal featureID As String)
            Me.m_featureID = BASEVAL & featureID
            Me.m_conflictingFeatures = New List(Of String)
        End Sub

        Public Property FeatureID() As String
            Get
                Return m_featureID
            End Get
            Set(ByVal value As String)
                m_featureID = value
            End Set
        End Property

        Public Property conflictingFeatures() As List(Of String)
            Get
                Return m_conflictingFeatures
            End Get
            Set(ByVal value As List(Of String))
                m_conflictingFeatures = value
            End Set
        End Property

        ''' <summary>
        ''' Each added ID gets the same 4 prefix as the constructor's featureID, while the
        ''' conflictingFeatures setter replaces the whole list without adding any prefix.
        ''' </summary>
        Public Sub AddToConflictingFeatures(ByVal featureId As String)
            Me.m_conflictingFeatures.Add(BASEVAL & featureId)
        End Sub

    End Class

    ''' <summary>
    ''' Its own feature ID is stored unprefixed, unlike the IDs of its DependentFeature entries.
    ''' </summary>
    <Serializable()> Public Class FeatureDependency
        Private m_featureID As String
        Private m_dependentFeatures As List(Of DependentFeature)
        Private m_type As WELRAVIOFeatureType

        Public Sub New(ByVal id As String, ByVal dependentFeatures As List(Of DependentFeature), ByVal type As WELRAVIOFeatureType)
            Me.m_featureID = id
            ' The list is kept by reference, so later changes to the caller's list show through
            ' DependentFeatures.
            Me.m_dependentFeatures = dependentFeatures
            Me.m_type = type
        End Sub

        Public ReadOnly Property FeatureID() As String
            Get
                Return Me.m_featureID
            End Get
        End Property

        Public ReadOnly Property DependentFeatures() As List(Of DependentFeature)
            Get
                Return m_dependentFeatures
            End Get

        End Property

        Public ReadOnly Property Type() As WELRAVIOFeatureType
            Get
                Return m_type
            End Get

        End Property

        ''' <summary>
        ''' Holds the target feature's ID, its dependency and selection types, and MinAllowed and
        ''' MaxAllowed bounds, which stay settable after construction.
        ''' </summary>
        <Serializable()> Public Class DependentFeature
            Private m_featureID As String
            Private m_min As Integer
            Private m_max As Integer
            Private m_selectionType As WELRAVIOFeatureType
            Private m_type As DepedencyType
            Private Const BASEVAL As Byte = 4
            Public Sub New(ByVal id As String, ByVal choiceType As DepedencyType, ByVal selectType As WELRAVIOFeatureType, ByVal min As Integer, ByVal max As Integer)
                ' Prefixed with the digit 4 like the other feature IDs.
                Me.m_featureID = BASEVAL & id
                Me.m_type = choiceType
                Me.m_selectionType = selectType
                Me.m_min = min
                Me.m_max = max
            End Sub

            Public ReadOnly Property FeatureID() As String
                Get
                    Return Me.m_featureID
                End Get
            End Property

            Public ReadOnly Property SelectType() As WELRAVIOFeatureType
                Get
                    Return Me.m_selectionType
                End Get
            End Property
            Public ReadOnly Property Type() As DepedencyType
                Get
                    Return Me.m_type
                End Get

            End Property
            Public Property MinAllowed() As Integer
                Get
                    Return Me.m_min
                End Get
                Set(ByVal value As Integer)
                    Me.m_min = value
                End Set
            End Property
            Public Property MaxAllowed() As Integer
                Get
                    Return Me.m_max
                End Get
                Set(ByVal value As Integer)
                    Me.m_max = value
                End Set
            End Property

        End Class
    End Class
    ''' <summary>
    ''' Read-only once built, because all four values are set only in the constructor.
    ''' </summary>
    <Serializable()> Public Class ExceptionalBehavior
        Private m_id As String
        Private m_type As ExceptionalItemType
        Private m_display As DisplayType
        Private m_action As ExceptionalAction
        Private Const BASEVAL As Byte = 4
        Public Sub New(ByVal id As String, ByVal type As ExceptionalItemType, ByVal display As DisplayType, ByVal action As ExceptionalAction)

            ' The ID gets the 4 prefix, but Rules keys its exceptional-features dictionary by
            ' whatever key the caller used, so that key and this ID can differ.
            Me.m_id = BASEVAL & id
            Me.m_type = type
            Me.m_display = display
            Me.m_action = action
        End Sub

        Public ReadOnly Property ID() As String
            Get
                Return Me.m_id
            End Get
        End Property
        Public ReadOnly Property Type() As ExceptionalItemType
            Get
                Return Me.m_type
            End Get
        End Property
        Public ReadOnly Property DisplayType() As DisplayType
            Get
                Return Me.m_display
            End Get
        End Property
        Public ReadOnly Property Action() As ExceptionalAction
            Get
                Return Me.m_action
            End Get
        End Property
    End Class
End Class
