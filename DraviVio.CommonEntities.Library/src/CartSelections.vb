' Serializable value type pairing a cart category with a feature type. Because it is a structure,
' assignment copies it, so changes to a copy don't reach the original.
Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.Interfaces

<Serializable()> Public Structure CartSelections

    Private m_category As Category
    Private m_fType As FeatureType



    Public Property Category() As Category
        Get
            Return m_category
        End Get
        Set(ByVal value As Category)
            m_category = value
        End Set
    End Property

    Public Property FeatureType() As FeatureType
        Get
            Return m_fType
        End Get
        Set(ByVal value As FeatureType)
            m_fType = value
        End Set
    End Property

    
End Structure
