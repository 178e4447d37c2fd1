Imports Microsoft.Practices.EnterpriseLibrary.Validation

Namespace Infrastructure.Interface

    ''' <summary>Event arguments that carry one value.</summary>
    Public Class EventArgs(Of T)
        Inherits System.EventArgs

        Public ReadOnly Property Data As T

        Public Sub New(ByVal data As T)
            Me.Data = data
        End Sub
    End Class

    ''' <summary>What a staff person may do in one unit of one local agency.</summary>
    Public Interface IUnitAccess
        ReadOnly Property CanAdd As Boolean
        ReadOnly Property CanEdit As Boolean
        ReadOnly Property CanDelete As Boolean
    End Interface

    ''' <summary>A staff person's level of an execute permission.</summary>
    Public Enum Level
        None
        Execute
    End Enum

    ''' <summary>A broken rule: Message is the numeric id of an error message, Parameters fill its placeholders.</summary>
    Public Class WICValidationResult
        Inherits ValidationResult

        Public ReadOnly Property Parameters As Object()

        Public Sub New(ByVal messageId As Integer, ByVal ParamArray parameters() As Object)
            MyBase.New(messageId.ToString())
            Me.Parameters = parameters
        End Sub
    End Class

    ''' <summary>The event topics between the shell and the presenters.</summary>
    Public NotInheritable Class EventTopicNames
        Public Const Save As String = "topic://Save"
        Public Const Close As String = "topic://Close"
        Public Const StatusMessage As String = "topic://StatusMessage"
        Public Const Messages As String = "topic://Messages"
    End Class

End Namespace
