' Stand-in for the Enterprise Library Validation Application Block
' (Microsoft.Practices.EnterpriseLibrary.Validation), which no registry serves. Written from
' this program's callers: Validation.Validate collects the results that a class's
' self-validation methods add.
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Validation.Validators

Namespace EnterpriseLibrary.Validation

    ''' <summary>One broken rule.</summary>
    Public Class ValidationResult
        Public ReadOnly Property Message As String

        Public Sub New(ByVal message As String)
            Me.Message = message
        End Sub
    End Class

    ''' <summary>The results of one validation.</summary>
    Public Class ValidationResults
        Implements IEnumerable(Of ValidationResult)

        Private ReadOnly _results As New List(Of ValidationResult)

        Public Sub AddResult(ByVal result As ValidationResult)
            _results.Add(result)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ValidationResult) Implements IEnumerable(Of ValidationResult).GetEnumerator
            Return _results.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public NotInheritable Class Validation

        ''' <summary>Runs every SelfValidation method of a HasSelfValidation class on the target.</summary>
        Public Shared Function Validate(Of T)(ByVal target As T) As ValidationResults
            Dim results As New ValidationResults
            If GetType(T).IsDefined(GetType(HasSelfValidationAttribute), True) Then
                For Each method In GetType(T).GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    If method.IsDefined(GetType(SelfValidationAttribute), True) Then method.Invoke(target, New Object() {results})
                Next
            End If
            Return results
        End Function

    End Class

End Namespace

Namespace EnterpriseLibrary.Validation.Validators

    ''' <summary>Marks a class whose own methods check it.</summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public Class HasSelfValidationAttribute
        Inherits Attribute
    End Class

    ''' <summary>Marks a method (results As ValidationResults) that adds the broken rules it finds.</summary>
    <AttributeUsage(AttributeTargets.Method)>
    Public Class SelfValidationAttribute
        Inherits Attribute
    End Class

End Namespace
