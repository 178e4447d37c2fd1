Namespace LoginController.Interface.Services

    ''' <summary>The signed-in staff person.</summary>
    Public Interface ILoginService
        ''' <summary>
        ''' Returns a Guid, the type the user service takes for staffPersonId.
        ''' </summary>
        Function GetStfpID() As Guid
        Function GetUserID() As String
    End Interface

End Namespace
