Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.UserController.Interface.BusinessEntities
Imports TALMEBEX.UserController.Interface.Services

Namespace UserController.Interface.BusinessEntities

    ''' <summary>A staff person: UserID is the name shown for them.</summary>
    Public Class cStaffPerson
        Public Property ID As Guid
        Public Property UserID As String
    End Class

End Namespace

Namespace UserController.Interface.Services

    ''' <summary>
    ''' Each lookup keys on a staff person's Guid, and UserControllerService answers them from the
    ''' StaffPerson elements of one XML tree.
    ''' </summary>
    Public Interface IUserService
        ''' <summary>
        ''' Returns the whole cStaffPerson, not only the name; the service gives Nothing for a Guid
        ''' it does not know.
        ''' </summary>
        Function GetUserNameByStaffPersonID(ByVal staffPersonId As Guid) As cStaffPerson
        ''' <summary>The staff person's access to a unit of a local agency; Nothing when they have none.</summary>
        Function GetUnitAccess(ByVal staffPersonId As Guid, ByVal unitName As String, ByVal localAgencyId As Guid) As IUnitAccess
        ''' <summary>
        ''' The result is never Nothing, being an enum: the service gives Level.None when the person
        ''' or the named permission is absent.
        ''' </summary>
        Function GetExecutePermissionLevel(ByVal staffPersonId As Guid, ByVal permissionName As String) As Level
    End Interface

End Namespace

Namespace UserController.Services

    ''' <summary>The staff persons of the data file with their rights.</summary>
    Public Class UserControllerService
        Implements IUserService

        ''' <summary>
        ''' Root element whose StaffPerson children hold ID and UserID attributes and UnitAccess and
        ''' Permission child elements.
        ''' </summary>
        Private ReadOnly _data As XElement

        Public Sub New(ByVal data As XElement)
            _data = data
        End Sub

        Private Function StaffPerson(ByVal staffPersonId As Guid) As XElement
            ' Each ID attribute is parsed to a Guid, so braces or letter case don't stop a match;
            ' no match gives Nothing.
            Return _data.<StaffPerson>.FirstOrDefault(Function(s) New Guid(s.@ID) = staffPersonId)
        End Function

        Public Function GetUserNameByStaffPersonID(ByVal staffPersonId As Guid) As cStaffPerson Implements IUserService.GetUserNameByStaffPersonID
            Dim staff As XElement = StaffPerson(staffPersonId)
            If staff Is Nothing Then Return Nothing
            Return New cStaffPerson With {.ID = staffPersonId, .UserID = staff.@UserID}
        End Function

        Public Function GetUnitAccess(ByVal staffPersonId As Guid, ByVal unitName As String, ByVal localAgencyId As Guid) As IUnitAccess Implements IUserService.GetUnitAccess
            ' The ?. makes an unknown staff person give Nothing, as a missing UnitAccess does; a
            ' match needs the exact Unit text and an LA_ID equal to the agency Guid.
            Dim access As XElement = StaffPerson(staffPersonId)?.<UnitAccess>.FirstOrDefault(
                Function(u) u.@Unit = unitName AndAlso New Guid(u.@LA_ID) = localAgencyId)
            If access Is Nothing Then Return Nothing
            ' Callers get only the IUnitAccess view, whose flags are read-only; each flag is CBool
            ' of its attribute text, e.g. CanAdd="True".
            Return New UnitAccess With {.CanAdd = CBool(access.@CanAdd), .CanEdit = CBool(access.@CanEdit), .CanDelete = CBool(access.@CanDelete)}
        End Function

        Public Function GetExecutePermissionLevel(ByVal staffPersonId As Guid, ByVal permissionName As String) As Level Implements IUserService.GetExecutePermissionLevel
            Dim permission As XElement = StaffPerson(staffPersonId)?.<Permission>.FirstOrDefault(Function(p) p.@Name = permissionName)
            If permission Is Nothing Then Return Level.None
            ' Enum.Parse takes the member name, so Level="Execute" gives Level.Execute, and a name
            ' outside the enum throws.
            Return CType([Enum].Parse(GetType(Level), permission.@Level), Level)
        End Function

        Private Class UnitAccess
            Implements IUnitAccess

            Public Property CanAdd As Boolean Implements IUnitAccess.CanAdd
            Public Property CanEdit As Boolean Implements IUnitAccess.CanEdit
            Public Property CanDelete As Boolean Implements IUnitAccess.CanDelete
        End Class
    End Class

End Namespace
