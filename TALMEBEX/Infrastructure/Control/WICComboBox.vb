Namespace Infrastructure.Control

    ''' <summary>
    ''' A combo box whose value may be empty, bound through NullableValue. What the user picks is
    ''' written to the bound record whatever the binding's update mode.
    ''' </summary>
    Public Class WICComboBox
        Inherits ComboBox

        Private _value As Object

        Public Sub New()
            WriteEmptyAsNothing(Me)
        End Sub

        Public Property AllowNull As Boolean
        Public Property MyList As Object
        Public Property MyActiveList As Object
        Public Property Type As AcceptedType

        ''' <summary>Read-only stops the user changing the value.</summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return Not Enabled
            End Get
            Set(ByVal value As Boolean)
                Enabled = Not value
            End Set
        End Property

        ''' <summary>The selected value; Nothing, DBNull or an empty string show no selection.</summary>
        Public Property NullableValue As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                _value = If(IsDBNull(value) OrElse "".Equals(value), Nothing, value)
                ShowValue()
            End Set
        End Property

        Private Sub ShowValue()
            If _value Is Nothing OrElse DataSource Is Nothing Then
                SelectedIndex = -1
            Else
                SelectedValue = _value
            End If
        End Sub

        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            ShowValue()
        End Sub

        Protected Overrides Sub OnSelectionChangeCommitted(ByVal e As EventArgs)
            _value = SelectedValue
            WriteBindings(Me)
            MyBase.OnSelectionChangeCommitted(e)
        End Sub

    End Class

    Friend Module Bindings
        ''' <summary>
        ''' Mono writes an empty control value to the record as DBNull, which a Nullable property
        ''' refuses (and the form then will not close): the control's bindings write Nothing instead.
        ''' </summary>
        Friend Sub WriteEmptyAsNothing(ByVal ctl As System.Windows.Forms.Control)
            AddHandler ctl.DataBindings.CollectionChanged,
                Sub(sender, e) If e.Action = CollectionChangeAction.Add Then DirectCast(e.Element, Binding).DataSourceNullValue = Nothing
        End Sub

        ''' <summary>Writes the control's values to the bound record, also where the binding never updates it.</summary>
        Friend Sub WriteBindings(ByVal ctl As System.Windows.Forms.Control)
            For Each bound As Binding In ctl.DataBindings
                bound.WriteValue()
            Next
        End Sub
    End Module

End Namespace
