' Stand-in for sign-in, which is not rebuilt: it reports the staff person whom the shell's
' StaffPerson setting names, as the data file knows them. Compiled into the shell.
Imports TALMEBEX.LoginController.Interface.Services

Public Class LoginService
    Implements ILoginService

    Private ReadOnly _staffPersonId As Guid
    Private ReadOnly _userId As String

    Public Sub New(ByVal data As XElement, ByVal userId As String)
        _userId = userId
        _staffPersonId = New Guid(data.<StaffPerson>.First(Function(s) s.@UserID = userId).@ID)
    End Sub

    Public Function GetStfpID() As Guid Implements ILoginService.GetStfpID
        Return _staffPersonId
    End Function

    Public Function GetUserID() As String Implements ILoginService.GetUserID
        Return _userId
    End Function
End Class
