Imports Microsoft.Practices.EnterpriseLibrary.Validation
Imports Microsoft.Practices.EnterpriseLibrary.Validation.Validators
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities

Namespace VendorManagement.DataModule.Interface.BusinessEntities

    ''' <summary>The vendor data the panel binds to: the opened vendor in cRSRVendorList.</summary>
    Public Class cVendorRSRDatasetEntity
        ''' <summary>
        ''' The list object never changes, only its items. The data service adds exactly one vendor,
        ''' and its VendorRSR reads index 0.
        ''' </summary>
        Public ReadOnly Property cRSRVendorList As New ClientList(Of cRSRVendor)
    End Class

    ''' <summary>A vendor with its adjustments and its ARF records.</summary>
    Public Class cRSRVendor
        Public Property ID As Guid
        Public Property LA_ID As Guid
        ''' <summary>
        ''' Save writes each item here to its Adjustment element, adding the element when none has
        ''' the item's ID.
        ''' </summary>
        Public ReadOnly Property cVendorAdjustmentList As New ClientList(Of cVendorAdjustment)
        ''' <summary>
        ''' Adjustments waiting to be removed. Save deletes their elements, skips IDs not in the
        ''' file, and then clears this list.
        ''' </summary>
        Public ReadOnly Property cVendorAdjustmentDeletedList As New ClientList(Of cVendorAdjustment)
        Public ReadOnly Property FilteredVendorAdj As New ClientList(Of cVendorAdjustment)
        ''' <summary>
        ''' Save updates only the VendorAdj_ID link and the D4 IncludeVenAdjIn flags of these
        ''' records. It never adds or removes ARF elements.
        ''' </summary>
        Public ReadOnly Property cARFList As New ClientList(Of cARF)
    End Class

    ''' <summary>
    ''' An EBT adjustment of a vendor. Its rules follow the office's EBT settings: online EBT asks
    ''' for the Payor (Memo), offline for the Type, and a Transaction for the original data.
    ''' </summary>
    <HasSelfValidation()>
    Public Class cVendorAdjustment
        Inherits cWICBusinessObject

        ''' <summary>Error message "{0} is required.", filled with the field's caption.</summary>
        Public Const RequiredMessageId As Integer = 5001

        ''' <summary>
        ''' Neither EBT setting is among the saved fields. The data service passes them from the
        ''' office settings each time it builds an adjustment.
        ''' </summary>
        Private _isEbtState As Boolean
        ''' <summary>
        ''' Nothing counts as offline in CheckRequiredFields, because GetValueOrDefault turns it
        ''' into False.
        ''' </summary>
        Private _isOnlineEbt As Boolean?
        Private _id As Guid
        Private _vendId As Guid
        Private _description As String
        Private _approvedIn As Boolean
        Private _approvedStfpId As Guid?
        Private _approvedStaffPerson As String
        Private _sentDt As Date?
        Private _sentFileNm As String
        Private _adjAmount As Decimal?
        Private _mrcCd As String
        Private _cardNr As Decimal?
        Private _memo As String
        Private _type As Boolean?
        Private _adjustmentType As Boolean?
        Private _origMRCCd As String
        Private _origSysTraceAuditNr As Integer?
        Private _origDate As Date?
        Private _time As Date?
        Private _origDtTime As Date?
        Private _origAcqInstId As Long?
        Private _traceNr As String
        Private _comment As String
        Private _manualCloseDt As Date?
        Private _paymentEffectiveDt As Date?

        ''' <summary>
        ''' The data service passes isNew False for adjustments read from the file, and its Save
        ''' sets isNew False after writing. The new ID stands until Read overwrites it from the
        ''' element's ID attribute.
        ''' </summary>
        Public Sub New(ByVal isNew As Boolean, ByVal vendorId As Guid, ByVal isEbtState As Boolean, ByVal isOnlineEbt As Boolean?)
            Me.isNew = isNew
            _id = Guid.NewGuid()
            _vendId = vendorId
            ' Time is neither read from nor written to the file, so every adjustment, loaded ones
            ' included, has a Time from the moment it was created. Its "Time" requirement
            ' therefore always passes.
            _time = Date.Now
            ' CheckRequiredFields reads these settings each time it runs, so a later
            ' SetDeliveryMethods call changes which fields are required.
            SetDeliveryMethods(isEbtState, isOnlineEbt)
        End Sub

        ''' <summary>Takes the office's current EBT settings, which the rules follow.</summary>
        Public Sub SetDeliveryMethods(ByVal isEbtState As Boolean, ByVal isOnlineEbt As Boolean?)
            _isEbtState = isEbtState
            _isOnlineEbt = isOnlineEbt
        End Sub

        ''' <summary>The amount under the name the ARF D5 balances use.</summary>
        Public Property AdjustAmt As Decimal
            Get
                ' A missing amount reads as 0 here, while AdjAmount stays Nothing and still fails
                ' the Amount requirement.
                Return AdjAmount.GetValueOrDefault()
            End Get
            Set(ByVal value As Decimal)
                AdjAmount = value
            End Set
        End Property

        Public ReadOnly Property HasSentDt As Boolean
            Get
                ' Once SentDt is set, CheckRequiredFields adds no results at all.
                Return SentDt.HasValue
            End Get
        End Property

        ''' <summary>
        ''' Filled from the ARFD5 child elements on load. Save leaves those children as they are,
        ''' because it only sets attributes on the existing element.
        ''' </summary>
        Public ReadOnly Property cARFD5AdjustmentList As New ClientList(Of cARFD5Adjustment)

        Public Property ID As Guid
            Get
                Return _id
            End Get
            Set(ByVal value As Guid)
                SetValue(_id, value)
            End Set
        End Property

        Public Property Vend_ID As Guid
            Get
                Return _vendId
            End Get
            Set(ByVal value As Guid)
                SetValue(_vendId, value)
            End Set
        End Property

        Public Property Description As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                SetValue(_description, value)
            End Set
        End Property

        Public Property ApprovedIn As Boolean
            Get
                Return _approvedIn
            End Get
            Set(ByVal value As Boolean)
                SetValue(_approvedIn, value)
            End Set
        End Property

        Public Property ApprovedStfpID As Guid?
            Get
                Return _approvedStfpId
            End Get
            Set(ByVal value As Guid?)
                SetValue(_approvedStfpId, value)
            End Set
        End Property

        Public Property ApprovedStaffPerson As String
            Get
                Return _approvedStaffPerson
            End Get
            Set(ByVal value As String)
                SetValue(_approvedStaffPerson, value)
            End Set
        End Property

        Public Property SentDt As Date?
            Get
                Return _sentDt
            End Get
            Set(ByVal value As Date?)
                SetValue(_sentDt, value)
            End Set
        End Property

        Public Property SentFileNm As String
            Get
                Return _sentFileNm
            End Get
            Set(ByVal value As String)
                SetValue(_sentFileNm, value)
            End Set
        End Property

        Public Property AdjAmount As Decimal?
            Get
                Return _adjAmount
            End Get
            Set(ByVal value As Decimal?)
                SetValue(_adjAmount, value)
            End Set
        End Property

        Public Property MRCCd As String
            Get
                Return _mrcCd
            End Get
            Set(ByVal value As String)
                SetValue(_mrcCd, value)
            End Set
        End Property

        Public Property CardNr As Decimal?
            Get
                Return _cardNr
            End Get
            Set(ByVal value As Decimal?)
                SetValue(_cardNr, value)
            End Set
        End Property

        Public Property Memo As String
            Get
                Return _memo
            End Get
            Set(ByVal value As String)
                SetValue(_memo, value)
            End Set
        End Property

        ''' <summary>
        ''' Nothing means not chosen and fails "Type" for offline offices. False requires the
        ''' original-transaction fields; True requires none of them.
        ''' </summary>
        Public Property Type As Boolean?
            Get
                Return _type
            End Get
            Set(ByVal value As Boolean?)
                SetValue(_type, value)
            End Set
        End Property

        Public Property AdjustmentType As Boolean?
            Get
                Return _adjustmentType
            End Get
            Set(ByVal value As Boolean?)
                SetValue(_adjustmentType, value)
            End Set
        End Property

        Public Property OrigMRCCd As String
            Get
                Return _origMRCCd
            End Get
            Set(ByVal value As String)
                SetValue(_origMRCCd, value)
            End Set
        End Property

        Public Property OrigSysTraceAuditNr As Integer?
            Get
                Return _origSysTraceAuditNr
            End Get
            Set(ByVal value As Integer?)
                SetValue(_origSysTraceAuditNr, value)
            End Set
        End Property

        Public Property OrigDate As Date?
            Get
                Return _origDate
            End Get
            Set(ByVal value As Date?)
                SetValue(_origDate, value)
            End Set
        End Property

        Public Property Time As Date?
            Get
                Return _time
            End Get
            Set(ByVal value As Date?)
                SetValue(_time, value)
            End Set
        End Property

        Public Property OrigDtTime As Date?
            Get
                Return _origDtTime
            End Get
            Set(ByVal value As Date?)
                SetValue(_origDtTime, value)
            End Set
        End Property

        Public Property OrigAcqInstId As Long?
            Get
                Return _origAcqInstId
            End Get
            Set(ByVal value As Long?)
                SetValue(_origAcqInstId, value)
            End Set
        End Property

        Public Property TraceNr As String
            Get
                Return _traceNr
            End Get
            Set(ByVal value As String)
                SetValue(_traceNr, value)
            End Set
        End Property

        Public Property Comment As String
            Get
                Return _comment
            End Get
            Set(ByVal value As String)
                SetValue(_comment, value)
            End Set
        End Property

        Public Property ManualCloseDt As Date?
            Get
                Return _manualCloseDt
            End Get
            Set(ByVal value As Date?)
                SetValue(_manualCloseDt, value)
            End Set
        End Property

        Public Property PaymentEffectiveDt As Date?
            Get
                Return _paymentEffectiveDt
            End Get
            Set(ByVal value As Date?)
                SetValue(_paymentEffectiveDt, value)
            End Set
        End Property
        ''' <summary>
        ''' The required fields, as the panel marks them. A sent adjustment is only edited in
        ''' Comment and Manual Close Date, which are optional.
        ''' </summary>
        <SelfValidation()>
        Public Sub CheckRequiredFields(ByVal results As ValidationResults)
            ' A sent adjustment passes even when every other field is empty.
            If HasSentDt Then Return
            Require(results, Description, "Description")
            Require(results, AdjustmentType, "Adjustment Type")
            Require(results, AdjAmount, "Amount")
            ' Payment Effective Date is required in EBT states whether EBT is online or not.
            If _isEbtState Then Require(results, PaymentEffectiveDt, "Payment Effective Date")
            ' Online EBT requires only Payor beyond the common fields and stops here. Example: EBT
            ' state, online, Memo "  ", Description "Fee", AdjustmentType True, AdjAmount 5,
            ' PaymentEffectiveDt set gives exactly one result, "Payor".
            If _isOnlineEbt.GetValueOrDefault() Then
                Require(results, Memo, "Payor")
                Return
            End If
            Require(results, Type, "Type")
            ' With Type Nothing only the "Type" result is added. Example: offline, Type False,
            ' Description, Adjustment Type, Amount and Payment Effective Date filled, everything
            ' else empty gives six results: MRC Code, PAN, Original MRC Code, System Trace Audit
            ' Number, Date and Institution ID. Time is already set by the constructor.
            If Type.HasValue AndAlso Not Type.Value Then
                Require(results, MRCCd, "MRC Code")
                Require(results, CardNr, "PAN")
                Require(results, OrigMRCCd, "Original MRC Code")
                Require(results, OrigSysTraceAuditNr, "System Trace Audit Number")
                Require(results, OrigDate, "Date")
                Require(results, Time, "Time")
                Require(results, OrigAcqInstId, "Institution ID")
            End If
        End Sub

        Private Shared Sub Require(ByVal results As ValidationResults, ByVal value As Object, ByVal caption As String)
            ' Blank means Nothing, or text that trims to "". A boxed value type is never blank.
            ' Example: AdjAmount 0D and Type False pass; AdjAmount Nothing and Description " "
            ' fail.
            If value Is Nothing OrElse value.ToString().Trim() = "" Then
                ' Each missing field adds one result, and the caption fills the message's
                ' placeholder.
                results.AddResult(New WICValidationResult(RequiredMessageId, caption))
            End If
        End Sub
    End Class

    ''' <summary>An ARF D5 record processed against an adjustment, with the balance left after it.</summary>
    Public Class cARFD5Adjustment
        Inherits cWICBusinessObject

        Public Property FileNm As String
        Public Property AdjustAmt As Decimal
        Public Property Balance As Decimal
    End Class

    ''' <summary>An ARF record of the vendor, linked to the adjustment that took it in.</summary>
    Public Class cARF
        Public Property ID As Guid
        ''' <summary>
        ''' Nothing when no adjustment took this record in. Save then drops the attribute, because
        ''' Write removes the attribute of any Nothing property.
        ''' </summary>
        Public Property VendorAdj_ID As Guid?
        Public ReadOnly Property VendorAdjList As New ClientList(Of cVendorAdjustment)
        Public ReadOnly Property cARFD4List As New ClientList(Of cARFD4)
    End Class

    ''' <summary>A D4 record of an ARF record.</summary>
    Public Class cARFD4
        Public Property ID As Guid
        ''' <summary>
        ''' Three states: Nothing drops the attribute on save, while True and False are written as
        ''' text.
        ''' </summary>
        Public Property IncludeVenAdjIn As Boolean?
    End Class

End Namespace
