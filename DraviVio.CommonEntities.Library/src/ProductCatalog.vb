''' <summary>
''' Holds a product catalog as two string-keyed dictionaries, one of bundles and one of service
''' plans, whose counts the debugger display shows. The parameterless constructor creates both
''' empty. The other constructor stores the given dictionaries by reference, so passing Nothing
''' leaves Bundles or ServicePlans returning Nothing.
''' </summary>
<Serializable(), DebuggerDisplay("Product Catalog: {m_bundles.Count} Bundles, {m_ServicePlans.Count} Plans")> _
Public Class ProductCatalog

    Private m_bundles As Dictionary(Of String, Bundle)

    Private m_ServicePlans As Dictionary(Of String, ServicePlan)


    Public Sub New()
        Me.m_ServicePlans = New Dictionary(Of String, ServicePlan)
        Me.m_bundles = New Dictionary(Of String, Bundle)
    End Sub

    Public Sub New(pbundles As Dictionary(Of String, Bundle), pservicePlans As Dictionary(Of String, ServicePlan))
        Me.m_bundles = pbundles
        Me.m_ServicePlans = pservicePlans
    End Sub

    Public ReadOnly Property Bundles() As Dictionary(Of String, Bundle)
        Get
            Return Me.m_bundles
        End Get
    End Property

    Public ReadOnly Property ServicePlans() As Dictionary(Of String, ServicePlan)
        Get
            Return Me.m_ServicePlans
        End Get
    End Property

End Class
