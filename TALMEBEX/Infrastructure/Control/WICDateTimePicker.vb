Namespace Infrastructure.Control

    ''' <summary>
    ''' A date picker whose value may be empty (shown blank), bound through NullableValue or
    ''' NullableDateOnly. What the user picks is written to the bound record whatever the
    ''' binding's update mode; Delete empties a picker that can be null.
    ''' </summary>
    Public Class WICDateTimePicker
        Inherits DateTimePicker

        Public Enum BindTypes
            DateTime
            DateOnly
        End Enum

        Public Enum DateTypes
            NonNullable
            Nullable
        End Enum

        Private _value As Date?
        Private _format As String
        Private _showing As Boolean

        Public Property BindType As BindTypes
        Public Property CanBeNull As Boolean
        Public Property DateAsSaved As DateTimeOffset
        Public Property DateOnly As Date
        Public Property DateType As DateTypes
        Public Property IncompleteDate As Boolean
        Public Property NullableDateAsSaved As DateTimeOffset
        Public Property Offset As DateTimeOffset
        Public Property SuppressValidation As Boolean
        Public Property UseTime As Boolean
        Public Property UseUTC As Boolean
        Public Property UsingShortDate As Boolean

        Public Sub New()
            Format = DateTimePickerFormat.Custom
            WriteEmptyAsNothing(Me)
        End Sub

        Public Shadows Property CustomFormat As String
            Get
                Return _format
            End Get
            Set(ByVal value As String)
                _format = value
                ShowValue()
            End Set
        End Property

        ''' <summary>A date before MinDate, such as New Date(0), is taken as no date.</summary>
        Public Shadows Property Value As Date
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Date)
                NullableValue = If(value < MinDate, New Date?, value)
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return Not Enabled
            End Get
            Set(ByVal value As Boolean)
                Enabled = Not value
            End Set
        End Property

        Public Property NullableValue As Date?
            Get
                Return _value
            End Get
            Set(ByVal value As Date?)
                _value = value
                ShowValue()
            End Set
        End Property

        Public Property NullableDateOnly As Date?
            Get
                Return _value?.Date
            End Get
            Set(ByVal value As Date?)
                NullableValue = value?.Date
            End Set
        End Property

        Private Sub ShowValue()
            _showing = True
            If _value.HasValue Then MyBase.Value = _value.Value
            MyBase.CustomFormat = If(_value.HasValue, _format, " ")
            ' Mono repaints no new format by itself.
            Invalidate()
            _showing = False
        End Sub

        Private Sub TakeUserValue(ByVal value As Date?)
            NullableValue = value
            WriteBindings(Me)
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            If Not _showing Then TakeUserValue(MyBase.Value)
            MyBase.OnValueChanged(e)
        End Sub

        ''' <summary>Picking the date already under an empty picker changes no value, so closing the calendar takes it.</summary>
        Protected Overrides Sub OnCloseUp(ByVal e As EventArgs)
            If Not _value.HasValue Then TakeUserValue(MyBase.Value)
            MyBase.OnCloseUp(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If CanBeNull AndAlso (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back) Then TakeUserValue(Nothing)
            MyBase.OnKeyDown(e)
        End Sub

    End Class

End Namespace
