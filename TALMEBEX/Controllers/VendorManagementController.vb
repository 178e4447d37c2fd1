Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.VendorManagementController.Interface.BusinessEntities
Imports TALMEBEX.VendorManagementController.Interface.Services

Namespace VendorManagementController.Interface.BusinessEntities

    ''' <summary>A claim error (MRC) code: its value and its description.</summary>
    Public Class cClaimErrorCodeReadonly
        Public Property CodeValue As String
        Public Property ErrorCodeDescription As String
    End Class

End Namespace

Namespace VendorManagementController.Interface.Services

    Public Interface IVendorService
        ''' <summary>The codes of one table and program; an empty type takes every type.</summary>
        Function GetClaimErrorCodes(ByVal activeOnly As Boolean, ByVal table As String, ByVal program As String, ByVal type As String) As ClientList(Of cClaimErrorCodeReadonly)
    End Interface

End Namespace

Namespace VendorManagementController.Services

    ''' <summary>The claim error code table of the data file.</summary>
    Public Class VendorControllerService
        Implements IVendorService

        Private ReadOnly _data As XElement

        Public Sub New(ByVal data As XElement)
            _data = data
        End Sub

        Public Function GetClaimErrorCodes(ByVal activeOnly As Boolean, ByVal table As String, ByVal program As String, ByVal type As String) As ClientList(Of cClaimErrorCodeReadonly) Implements IVendorService.GetClaimErrorCodes
            Dim codes As New ClientList(Of cClaimErrorCodeReadonly)
            For Each code As XElement In _data.<ClaimErrorCode>
                ' The code table's columns are fixed width, so values are compared without padding.
                If code.@Table.Trim() = table.Trim() AndAlso code.@Program.Trim() = program.Trim() _
                        AndAlso (type.Trim() = "" OrElse code.@Type.Trim() = type.Trim()) _
                        AndAlso (Not activeOnly OrElse CBool(code.@Active)) Then
                    codes.Add(New cClaimErrorCodeReadonly With {.CodeValue = code.@CodeValue, .ErrorCodeDescription = code.@Description})
                End If
            Next
            Return codes
        End Function
    End Class

End Namespace
