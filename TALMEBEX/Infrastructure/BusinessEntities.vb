Imports System.Runtime.CompilerServices

Namespace Infrastructure.Interface.BusinessEntities

    ''' <summary>A bindable list of business objects that sorts itself and is searched by property values.</summary>
    Public Class ClientList(Of T)
        Inherits BindingList(Of T)

        ''' <summary>Sorts the items in place by the value of one property.</summary>
        Public Sub SortList(ByVal propertyName As String, ByVal direction As ListSortDirection)
            Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(GetType(T)).Find(propertyName, True)
            Dim key As Func(Of T, Object) = Function(item) prop.GetValue(item)
            Dim sorted As List(Of T) = If(direction = ListSortDirection.Ascending, Me.OrderBy(key), Me.OrderByDescending(key)).ToList()
            For i As Integer = 0 To sorted.Count - 1
                Items(i) = sorted(i)
            Next
            ResetBindings()
        End Sub

        ''' <summary>
        ''' Adds to target each item whose properties equal every criterion (property name, value).
        ''' Names match without regard to case.
        ''' </summary>
        Public Sub FindIntheList(ByVal criteria As Hashtable, ByVal target As IList)
            Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(GetType(T))
            For Each item As T In Me
                Dim matches As Boolean = True
                For Each criterion As DictionaryEntry In criteria
                    matches = matches AndAlso Object.Equals(props.Find(CStr(criterion.Key), True).GetValue(item), criterion.Value)
                Next
                If matches Then target.Add(item)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Base of the business objects: the new-record flag, who changed the record last and when,
    ''' and a change notice on every property change.
    ''' </summary>
    Public MustInherit Class cWICBusinessObject
        Implements INotifyPropertyChanged

        Private _modifiedUserName As String
        Private _localModifiedDate As Date?

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Property isNew As Boolean

        Public Property ModifiedUserName As String
            Get
                Return _modifiedUserName
            End Get
            Set(ByVal value As String)
                SetValue(_modifiedUserName, value)
            End Set
        End Property

        Public Property LocalModifiedDate As Date?
            Get
                Return _localModifiedDate
            End Get
            Set(ByVal value As Date?)
                SetValue(_localModifiedDate, value)
            End Set
        End Property

        ''' <summary>Stores a new value and tells the listeners which property changed.</summary>
        Protected Sub SetValue(Of TValue)(ByRef field As TValue, ByVal value As TValue, <CallerMemberName()> Optional ByVal propertyName As String = Nothing)
            If Not Object.Equals(field, value) Then
                field = value
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

End Namespace
