Namespace Global.VelvatorCollectorEngine

    ''' <summary>
    ''' A report of the collection.
    ''' </summary>
    <Serializable()> Public Class Report
        Friend m_Collector As Collector

        Public Property Name() As String = ""

        Public ReadOnly Property Collector() As Collector
            Get
                Return m_Collector
            End Get
        End Property
    End Class
End Namespace
