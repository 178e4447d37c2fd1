' Drives a vendor adjustment screen: it lazily loads and caches claim error code lists and the
' logged-in staff identity, fills in derived fields on the vendor's adjustments, binds the view,
' and validates edits. Before each bind, CalculateARFD5Balance walks every vendor adjustment. It
' splits the stored OrigDtTime into OrigDate and Time, looks up the approver's user ID, and
' computes running balances on the ARFD5 adjustments. SaveData does the reverse and recombines
' OrigDate and Time into OrigDtTime before the base save. Validate reports errors through
' OnSendMessages, and IVendorAdjustment is the view contract the presenter calls into.
Imports TALMEBEX
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.VendorManagement.DataModule.Interface.BusinessEntities
Imports TALMEBEX.VMViewModule
Imports System.Text
Imports TALMEBEX.UserController.Interface.BusinessEntities
Imports TALMEBEX.VendorManagementController.Interface.Services
Imports TALMEBEX.LoginController.Interface.Services
Imports TALMEBEX.UserController.Interface.Services
Imports TALMEBEX.VendorManagementController.Interface.BusinessEntities
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.ErrorMessageController.Interface.Services
Imports System.ComponentModel
Imports Microsoft.Practices.CompositeUI
Imports Microsoft.Practices.EnterpriseLibrary.Validation

Public Class VendorAdjustmentPresenter

    Inherits VMPresenter(Of IVendorAdjustment)

    ' Class stores a reference to the service VendorControllerService.
    ' This service is injected by the SF Infrastructure (CAB)
    Private _vendorControllerService As IVendorService
    ''' <summary>
    ''' Login and user services are injected through the ServiceDependency setters below and must be
    ''' set before any property or method that uses them is read.
    ''' </summary>
    Private _loginService As ILoginService
    Private _userService As IUserService

    ''' <summary>
    ''' Both code lists stay Nothing until first read, and are then cached for the presenter's
    ''' lifetime.
    ''' </summary>
    Private _claimList As ClientList(Of cClaimErrorCodeReadonly)
    Private _origClaimList As ClientList(Of cClaimErrorCodeReadonly)
    Private _currentVendorAdj As cVendorAdjustment
    ''' <summary>
    ''' Guid.Empty and Nothing mark these values as not yet fetched from the login service.
    ''' </summary>
    Private _loginStfPId As Guid
    Private _loginStaffPerson As String

    Public ReadOnly Property ClaimErrorCodeList() As ClientList(Of cClaimErrorCodeReadonly)
        Get
            ' When online EBT is True, the "WIC " code set with no extra filter is loaded; when it
            ' is False or has no value, the "04  " set filtered by "TRXN" is used.
            If _claimList Is Nothing Then
                If IsOnlineEBT.HasValue Then
                    If IsOnlineEBT.Value Then
                        _claimList = _vendorControllerService.GetClaimErrorCodes(True, "ARD5", "WIC ", "")
                    Else
                        _claimList = _vendorControllerService.GetClaimErrorCodes(True, "ARD5", "04  ", "TRXN")
                    End If
                Else
                    _claimList = _vendorControllerService.GetClaimErrorCodes(True, "ARD5", "04  ", "TRXN")
                End If
                ' Sorting once at load keeps the cached list ordered by description for every
                ' later read.
                _claimList.SortList("ErrorCodeDescription", ListSortDirection.Ascending)
            End If
            Return _claimList
        End Get
    End Property

    ''' <summary>
    ''' Cached the same way as ClaimErrorCodeList, but it uses the "ARD4" codes and does not depend
    ''' on the EBT mode.
    ''' </summary>
    Public ReadOnly Property ClaimOrigErrorCodeList() As ClientList(Of cClaimErrorCodeReadonly)
        Get
            If _origClaimList Is Nothing Then
                _origClaimList = _vendorControllerService.GetClaimErrorCodes(True, "ARD4", "04  ", "")
                _origClaimList.SortList("ErrorCodeDescription", ListSortDirection.Ascending)
            End If
            Return _origClaimList
        End Get
    End Property

    Public ReadOnly Property LoginStaffId() As Guid
        Get
            ' If the login service itself returns Guid.Empty, the value is treated as unfetched
            ' and queried again on every read.
            If _loginStfPId = Guid.Empty Then
                _loginStfPId = _loginService.GetStfpID()
            End If
            Return _loginStfPId
        End Get
    End Property

    Public ReadOnly Property LoginStaffPerson() As String
        Get
            If _loginStaffPerson Is Nothing Then
                _loginStaffPerson = _loginService.GetUserID()
            End If
            Return _loginStaffPerson
        End Get
    End Property

    ''' <summary>
    ''' CompositeUI calls these setters to inject services; the presenter only stores the
    ''' references.
    ''' </summary>
    <ServiceDependency()> _
    Public WriteOnly Property VendorControllerService() As IVendorService
        Set(ByVal value As IVendorService)
            _vendorControllerService = value
        End Set
    End Property

    <ServiceDependency()> _
     Public WriteOnly Property UserControllerService() As IUserService
        Set(ByVal value As IUserService)
            _userService = value
        End Set
    End Property

    <ServiceDependency()> _
            Public WriteOnly Property LoginControllerService() As ILoginService
        Set(ByVal value As ILoginService)
            _loginService = value
        End Set
    End Property

    Public Overrides Sub OnViewReady()
        MyBase.OnViewReady()
        ' Balances and display fields are recomputed before the first bind so the grid shows
        ' derived values rather than raw stored ones.
        DisplayStatusMessage("Loading Vendor Adjustments....", System.Windows.Forms.Cursors.WaitCursor)
        CalculateARFD5Balance()
        View.BindData()
        DisplayStatusMessage("Ready", System.Windows.Forms.Cursors.Default)
    End Sub

    Protected Overloads Overrides Sub BindViewWithContext(ByVal makeReadOnly As Boolean)
        ' Without a current adjustment nothing is rebound, but the read-only request is still
        ' applied.
        If _currentVendorAdj IsNot Nothing Then
            CalculateARFD5Balance()
            View.BindData(_currentVendorAdj)
        End If
        If makeReadOnly Then View.MakeReadOnly(True)
    End Sub

    Protected Overrides Sub SetViewFocus()
        View.SetFocus()
    End Sub

    Protected Overrides Sub SaveData()
        ' The adjustment being edited is captured so a later BindViewWithContext can rebind it.
        _currentVendorAdj = View.CurrentVendorAdj
        For Each VenAdj As cVendorAdjustment In DataService.VendorRSR.cVendorAdjustmentList
            ' OrigDtTime is rebuilt only when OrigDate is set and later than Date.MinValue. Time's
            ' value is read unchecked here, so it must be present in that case.
            If VenAdj.OrigDate.HasValue Then
                If VenAdj.OrigDate.Value > Date.MinValue Then
                    Dim strDtTime As String = VenAdj.OrigDate.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & " " & VenAdj.Time.Value.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                    ' The text is parsed only after TryParse succeeds, so an unparsable
                    ' combination leaves OrigDtTime unchanged.
                    If DateTime.TryParse(strDtTime, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, DateTime.MinValue) Then
                        VenAdj.OrigDtTime = DateTime.Parse(strDtTime, Globalization.CultureInfo.InvariantCulture)
                    End If
                End If
            End If
        Next
        MyBase.SaveData()
    End Sub

    Public Sub CalculateARFD5Balance()
        Dim thisVendor As cRSRVendor
        Dim thisVenAdj As cVendorAdjustment

        thisVendor = DataService.VendorRSR
        If thisVendor IsNot Nothing Then
            Dim dcBalance As Decimal = 0D
            For Each thisVenAdj In thisVendor.cVendorAdjustmentList
                ' The running balance restarts at each vendor adjustment's own AdjustAmt. For
                ' example, with AdjustAmt 100 and ARFD5 amounts 30 then 20, the balances become 70
                ' and then 50.
                dcBalance = thisVenAdj.AdjustAmt
                ' Copies the single stored date-time into both OrigDate and Time for editing,
                ' which is the inverse of the merge in SaveData.
                If thisVenAdj.OrigDtTime.HasValue Then
                    thisVenAdj.OrigDate = thisVenAdj.OrigDtTime.Value
                    thisVenAdj.Time = thisVenAdj.OrigDtTime.Value
                End If
                ' The approver name is filled only for a non-empty ID. If the user service returns
                ' Nothing, any earlier ApprovedStaffPerson value is left as it was.
                If thisVenAdj.ApprovedStfpID.HasValue Then
                    If thisVenAdj.ApprovedStfpID.Value <> Guid.Empty Then
                        Dim thisSP As cStaffPerson = _userService.GetUserNameByStaffPersonID(thisVenAdj.ApprovedStfpID.Value)
                        If thisSP IsNot Nothing Then
                            thisVenAdj.ApprovedStaffPerson = thisSP.UserID
                        End If
                    End If
                End If
                For Each thisCARFD5Adj As cARFD5Adjustment In thisVenAdj.cARFD5AdjustmentList
                    thisCARFD5Adj.Balance = dcBalance - thisCARFD5Adj.AdjustAmt
                    dcBalance = thisCARFD5Adj.Balance
                Next
            Next
        End If

    End Sub

    Public Function IsEBTState() As Boolean
        Return DataService.IsEbtFoodDelivery
    End Function

    ''' <summary>
    ''' Returns Nothing when the data service does not know the mode, which ClaimErrorCodeList
    ''' treats like False.
    ''' </summary>
    Public Function IsOnlineEBT() As Boolean?
        Return DataService.IsOnlineEBT
    End Function

    Public Function CreateNewVendorAdj(ByVal CurrentVendorId As Guid) As cVendorAdjustment
        ' New adjustments are seeded with the current EBT flags from the data service.
        Return New cVendorAdjustment(True, CurrentVendorId, IsEBTState, IsOnlineEBT)
    End Function

    Public Function Validate(ByVal CurrentVendorAdj As cVendorAdjustment) As Boolean
        ' Delivery flags are refreshed from the data service before validation, so the rules see
        ' the current mode.
        CurrentVendorAdj.SetDeliveryMethods(IsEBTState, IsOnlineEBT)

        Dim results As ValidationResults = Validation.Validate(Of cVendorAdjustment)(CurrentVendorAdj)
        Dim ErrorMessageService As IErrorMessageService = WorkItem.Services.Get(Of IErrorMessageService)(True)
        Dim errList As New ClientList(Of cErrorMessage)
        Dim errMsg As cErrorMessage

        _strErrorMsg = New StringBuilder
        For Each vr As WICValidationResult In results
            ' Each result's Message holds a numeric error ID. Convert.ToInt32 throws if it is not
            ' numeric, and the result's Parameters are formatted into the public text.
            errMsg = ErrorMessageService.GetErrorMessage(Convert.ToInt32(vr.Message))
            errMsg.PublicErrorDc = String.Format(errMsg.PublicErrorDc, vr.Parameters)
            _strErrorMsg.AppendLine(errMsg.PublicErrorDc)
            errList.Add(errMsg)
        Next vr

        ' Messages are sent even when the list is empty. The result is True only if no error text
        ' was appended.
        OnSendMessages(Me, New EventArgs(Of ClientList(Of cErrorMessage))(errList))
        Return _strErrorMsg.Length = 0

    End Function

    Public Overrides Sub OnCloseView()
        MyBase.OnCloseView()
    End Sub

    Protected Overrides Sub PrepareToClose()
        ' The base presenter is prepared first, then the view.
        MyBase.PrepareToClose()
        View.PrepareToClose()
    End Sub
End Class

''' <summary>
''' Contract the presenter drives; the view supplies the current vendor and adjustment and handles
''' binding, read-only state and focus.
''' </summary>
Public Interface IVendorAdjustment
    ReadOnly Property CurrentVendor() As cRSRVendor
    ReadOnly Property CurrentVendorAdj() As cVendorAdjustment
    Sub BindData()
    Sub BindData(ByVal CurrentItem As cVendorAdjustment)
    Sub MakeReadOnly(ByVal value As Boolean)
    Sub PrepareToClose()
    Sub SetFocus()
End Interface
