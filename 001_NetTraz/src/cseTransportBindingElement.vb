Public MustInherit Class cseTransportBindingElement
    Inherits System.ServiceModel.Channels.BindingElement
    ''' <summary>
    ''' Backing store for MaxReceivedMessageSize, which starts at zero and takes any Long, negatives
    ''' included, because the setter applies no range check.
    ''' </summary>
    Private value As Long
    Private s As cseTransportBindingElement
    ''' <summary>
    ''' Overridable, so derived binding elements can replace the plain stored value.
    ''' </summary>
    Public Overridable Property MaxReceivedMessageSize As Long
        Get
            Return Me.value
        End Get
        Set(ByVal value As Long)
            Me.value = value
        End Set
    End Property
    Public Sub New(ByVal c As cseTransportBindingElement)

    End Sub
End Class
