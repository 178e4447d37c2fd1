Namespace Infrastructure.Control

    ''' <summary>What a text box takes.</summary>
    Public Enum AcceptedType
        AllValues
        [Integer]
        CurrencyDollarOnly
    End Enum

    ''' <summary>
    ''' Extends the panel's labels and text boxes: a required label shows red, and a text box
    ''' takes only what its value type, integer length and sign allow.
    ''' </summary>
    Public Class WICExtender
        Inherits System.ComponentModel.Component

        Private Class InputRule
            Public ValueType As AcceptedType
            Public IntegerLength As Byte
            Public CanBeNegative As Boolean
        End Class

        Private ReadOnly _rules As New Dictionary(Of System.Windows.Forms.Control, InputRule)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetRequired(ByVal label As System.Windows.Forms.Control, ByVal value As Boolean)
            label.ForeColor = If(value, Color.Red, SystemColors.ControlText)
        End Sub

        ''' <summary>A layout setting of the designer; nothing at run time depends on it.</summary>
        Public Sub SetNeverResize(ByVal ctl As System.Windows.Forms.Control, ByVal value As Boolean)
        End Sub

        ''' <summary>A layout setting of the designer; nothing at run time depends on it.</summary>
        Public Sub SetToggle(ByVal ctl As System.Windows.Forms.Control, ByVal value As Boolean)
        End Sub

        Public Sub SetValueType(ByVal box As System.Windows.Forms.Control, ByVal value As AcceptedType)
            RuleOf(box).ValueType = value
        End Sub

        ''' <summary>The most digits before the decimal point; 0 for no limit.</summary>
        Public Sub SetIntegerLength(ByVal box As System.Windows.Forms.Control, ByVal value As Byte)
            RuleOf(box).IntegerLength = value
        End Sub

        Public Sub SetCanBeNegative(ByVal box As System.Windows.Forms.Control, ByVal value As Boolean)
            RuleOf(box).CanBeNegative = value
        End Sub

        ''' <summary>Lets go of the text boxes.</summary>
        Public Sub CleanUp()
            For Each box As System.Windows.Forms.Control In _rules.Keys
                RemoveHandler box.KeyPress, AddressOf Box_KeyPress
            Next
            _rules.Clear()
        End Sub

        Private Function RuleOf(ByVal box As System.Windows.Forms.Control) As InputRule
            Dim rule As InputRule = Nothing
            If Not _rules.TryGetValue(box, rule) Then
                rule = New InputRule
                _rules.Add(box, rule)
                AddHandler box.KeyPress, AddressOf Box_KeyPress
            End If
            Return rule
        End Function

        Private Sub Box_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            e.Handled = Not IsAccepted(DirectCast(sender, TextBox), e.KeyChar)
        End Sub

        ''' <summary>Whether the text box takes the typed character in place of its selection.</summary>
        Public Function IsAccepted(ByVal box As TextBox, ByVal typed As Char) As Boolean
            Dim rule As InputRule = RuleOf(box)
            If Char.IsControl(typed) OrElse rule.ValueType = AcceptedType.AllValues Then Return True
            Dim allowed As String = If(rule.ValueType = AcceptedType.Integer, "", ".$,") & If(rule.CanBeNegative, "-", "")
            If Not Char.IsDigit(typed) AndAlso Not allowed.Contains(typed) Then Return False
            Dim text As String = box.Text.Remove(box.SelectionStart, box.SelectionLength).Insert(box.SelectionStart, typed)
            Dim wholePart As String = text.Split("."c)(0)
            Return rule.IntegerLength = 0 OrElse wholePart.Count(AddressOf Char.IsDigit) <= rule.IntegerLength
        End Function

    End Class

End Namespace
