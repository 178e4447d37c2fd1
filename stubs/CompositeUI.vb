' Stand-in for the Composite UI Application Block (Microsoft.Practices.CompositeUI and
' ObjectBuilder), which no registry serves. Written from this program's callers: a WorkItem
' with its services, building an object so that its <ServiceDependency> properties get the
' services and its <CreateNew> properties get new built objects, and event topics that carry
' a publication to every method subscribed to the topic's name.
Imports System.Reflection
Imports Microsoft.Practices.ObjectBuilder

Namespace ObjectBuilder

    ''' <summary>Marks a property that receives a new object, built by the WorkItem.</summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class CreateNewAttribute
        Inherits Attribute
    End Class

End Namespace

Namespace CompositeUI.SmartParts

    ''' <summary>Marks a view that the shell hosts inside its window.</summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public Class SmartPartAttribute
        Inherits Attribute
    End Class

End Namespace

Namespace CompositeUI

    ''' <summary>Marks a property that receives a service of the WorkItem when the object is built.</summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class ServiceDependencyAttribute
        Inherits Attribute
    End Class

    ''' <summary>Marks a method (sender, e) that receives every publication fired under the topic.</summary>
    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
    Public Class EventSubscriptionAttribute
        Inherits Attribute

        Public ReadOnly Property Topic As String

        Public Sub New(ByVal topic As String)
            Me.Topic = topic
        End Sub
    End Class

    ''' <summary>The services of a WorkItem, one for each type it is added under.</summary>
    Public Class ServiceCollection
        Private ReadOnly _services As New Dictionary(Of Type, Object)

        Public Sub Add(Of TService)(ByVal service As TService)
            _services(GetType(TService)) = service
        End Sub

        ''' <summary>The service added under the type; a missing one fails when it must exist.</summary>
        Public Function [Get](Of TService)(ByVal ensureExists As Boolean) As TService
            Return CType(Me.Get(GetType(TService), ensureExists), TService)
        End Function

        Friend Function [Get](ByVal serviceType As Type, ByVal ensureExists As Boolean) As Object
            Dim service As Object = Nothing
            If Not _services.TryGetValue(serviceType, service) AndAlso ensureExists Then
                Throw New InvalidOperationException("No service of type " & serviceType.FullName & " was added.")
            End If
            Return service
        End Function
    End Class

    ''' <summary>A named topic: what is fired reaches every subscribed method.</summary>
    Public Class EventTopic
        Private ReadOnly _subscribers As New List(Of KeyValuePair(Of Object, MethodInfo))

        Friend Sub AddSubscription(ByVal subscriber As Object, ByVal method As MethodInfo)
            _subscribers.Add(New KeyValuePair(Of Object, MethodInfo)(subscriber, method))
        End Sub

        Public Sub Fire(ByVal sender As Object, ByVal e As EventArgs)
            For Each subscription In _subscribers.ToArray()
                subscription.Value.Invoke(subscription.Key, New Object() {sender, e})
            Next
        End Sub
    End Class

    ''' <summary>Holds the services and event topics, and builds the objects that use them.</summary>
    Public Class WorkItem
        Private ReadOnly _topics As New Dictionary(Of String, EventTopic)

        Public ReadOnly Property Services As New ServiceCollection

        Public ReadOnly Property EventTopics(ByVal topicName As String) As EventTopic
            Get
                If Not _topics.ContainsKey(topicName) Then _topics.Add(topicName, New EventTopic)
                Return _topics(topicName)
            End Get
        End Property

        ''' <summary>Creates an object and builds it.</summary>
        Public Function AddNew(Of TItem As New)() As TItem
            Return BuildUp(New TItem)
        End Function

        ''' <summary>
        ''' Gives the object its services (this WorkItem for a WorkItem property), new built
        ''' objects for its CreateNew properties, and subscribes its methods to their topics.
        ''' </summary>
        Public Function BuildUp(Of TItem)(ByVal item As TItem) As TItem
            For Each prop In item.GetType().GetProperties()
                If prop.IsDefined(GetType(ServiceDependencyAttribute), True) Then
                    Dim service As Object = If(prop.PropertyType Is GetType(WorkItem), Me, Services.Get(prop.PropertyType, True))
                    prop.SetValue(item, service, Nothing)
                ElseIf prop.IsDefined(GetType(CreateNewAttribute), True) Then
                    prop.SetValue(item, BuildUp(Activator.CreateInstance(prop.PropertyType)), Nothing)
                End If
            Next
            For Each method In item.GetType().GetMethods()
                For Each subscription As EventSubscriptionAttribute In method.GetCustomAttributes(GetType(EventSubscriptionAttribute), True)
                    EventTopics(subscription.Topic).AddSubscription(item, method)
                Next
            Next
            Return item
        End Function
    End Class

End Namespace
