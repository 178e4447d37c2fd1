Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.ErrorMessageController.Interface.Services

Namespace ErrorMessageController.Interface.BusinessEntities

    ''' <summary>A numbered error message; PublicErrorDc is the text shown to the user.</summary>
    Public Class cErrorMessage
        Public Property PublicErrorDc As String
    End Class

End Namespace

Namespace ErrorMessageController.Interface.Services

    Public Interface IErrorMessageService
        ''' <summary>A new copy of the message on each call, so that a caller may rewrite it.</summary>
        Function GetErrorMessage(ByVal errorMessageId As Integer) As cErrorMessage
    End Interface

End Namespace

Namespace ErrorMessageController.Services

    ''' <summary>The error messages of the data file.</summary>
    Public Class ErrorMessageService
        Implements IErrorMessageService

        Private ReadOnly _data As XElement

        Public Sub New(ByVal data As XElement)
            _data = data
        End Sub

        Public Function GetErrorMessage(ByVal errorMessageId As Integer) As cErrorMessage Implements IErrorMessageService.GetErrorMessage
            Dim message As XElement = _data.<ErrorMessage>.First(Function(m) CInt(m.@ID) = errorMessageId)
            Return New cErrorMessage With {.PublicErrorDc = message.@Text}
        End Function
    End Class

End Namespace
