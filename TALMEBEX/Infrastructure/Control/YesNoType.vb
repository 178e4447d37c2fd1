Namespace Infrastructure.Control

    ''' <summary>
    ''' Carries no data; the new choice is read from the sender's NullableValue.
    ''' </summary>
    Public Class YesNoValueChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' A Yes / No choice of two radio buttons captioned YesText and NoText. NullableValue is True,
    ''' False or Nothing; a change by the user is written to the bound record and raises YesNoValueChanged.
    ''' </summary>
    Public Class YesNoType
        Inherits UserControl

        ''' <summary>
        ''' The 12-pixel right margin separates Yes from No in the row.
        ''' </summary>
        Private ReadOnly _yes As New RadioButton With {.AutoSize = True, .Margin = New Padding(0, 0, 12, 0)}
        Private ReadOnly _no As New RadioButton With {.AutoSize = True, .Margin = Padding.Empty}

        Public Event YesNoValueChanged As EventHandler(Of YesNoValueChangedEventArgs)

        Public Property CanBeNull As Boolean
        Public Property NoToggle As Boolean

        ''' <summary>
        ''' Both buttons sit in one panel, so radio auto-check keeps at most one checked; Click, not
        ''' CheckedChanged, is handled, so setting NullableValue in code neither writes the bindings
        ''' nor raises YesNoValueChanged.
        ''' </summary>
        Public Sub New()
            Dim row As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .Margin = Padding.Empty}
            row.Controls.AddRange(New System.Windows.Forms.Control() {_yes, _no})
            Controls.Add(row)
            AddHandler _yes.Click, AddressOf Choice_Click
            AddHandler _no.Click, AddressOf Choice_Click
            ' Lets a cleared choice reach the record as Nothing rather than DBNull.
            WriteEmptyAsNothing(Me)
        End Sub

        Public Property YesText As String
            Get
                Return _yes.Text
            End Get
            Set(ByVal value As String)
                _yes.Text = value
            End Set
        End Property

        Public Property NoText As String
            Get
                Return _no.Text
            End Get
            Set(ByVal value As String)
                _no.Text = value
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

        Public Property NullableValue As Boolean?
            Get
                ' Nothing when neither button is checked, as in a new control.
                If _yes.Checked Then Return True
                If _no.Checked Then Return False
                Return Nothing
            End Get
            Set(ByVal value As Boolean?)
                ' True checks Yes and clears No; False clears Yes (GetValueOrDefault gives False)
                ' and checks No; Nothing clears both.
                _yes.Checked = value.GetValueOrDefault()
                _no.Checked = value.HasValue AndAlso Not value.Value
            End Set
        End Property

        Private Sub Choice_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' The bound record is written before the event is raised, so handlers already find the
            ' new value in it.
            WriteBindings(Me)
            RaiseEvent YesNoValueChanged(Me, New YesNoValueChangedEventArgs)
        End Sub

    End Class

End Namespace
