' Lets a user browse, add, edit, approve and delete the adjustments of the current vendor, split
' into unapproved, approved-but-unsent and sent groups by three radio buttons. The injected
' presenter supplies the data, code lists, permissions and validation. BindData chains bsVendor to
' bsVendorAdjustment, which shows the vendor's FilteredVendorAdj list. FilterAdjustmentRecords
' rebuilds that list and then reruns MakeReadOnly and SetSecurity, so lock state and rights always
' follow the selected group. While a record is edited, presenter validation gates navigation and
' the group radio buttons, and PrepareToClose detaches the binding sources before the form goes
' away.
Imports System.ComponentModel
Imports TALMEBEX.Infrastructure.Layout
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.VendorManagement.DataModule.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Control

<Microsoft.Practices.CompositeUI.SmartParts.SmartPart()> _
Public Class VendorAdjustment
	Inherits BaseClass_Navigator_Form
	Implements IVendorAdjustment

#Region "Data Declaration"

	''' <summary>
	''' Set only through the Presenter property; nearly every method dereferences it, so it must be
	''' assigned before OnLoad or BindData run.
	''' </summary>
	Private _presenter As VendorAdjustmentPresenter = Nothing
	''' <summary>
	''' Computed in SetSecurity from the "EBT Vendor Adjustment Approval" execute permission; read
	''' by MakeReadOnly to enable chkApprove and by SetSecurity to limit rights on approved records.
	''' </summary>
	Private _canApprove As Boolean
	''' <summary>
	''' Fetched once, when still Nothing and a vendor exists, then reused for the life of the form.
	''' </summary>
	Private _unitAccess As IUnitAccess = Nothing

#End Region

#Region "Public Property"

	''' <summary>
	''' ObjectBuilder creates a new presenter and injects it here; the setter wires the presenter
	''' back to this view, so the presenter is never left without a view.
	''' </summary>
	<Microsoft.Practices.ObjectBuilder.CreateNew()> _
	Public WriteOnly Property Presenter() As VendorAdjustmentPresenter
		Set(ByVal value As VendorAdjustmentPresenter)
			_presenter = value
			_presenter.View = Me
		End Set
	End Property

#End Region

#Region "Public Methods"

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer
		InitializeComponent()

		' Not top-level, so the form can be hosted as a child inside another container.
		Me.TopLevel = False

	End Sub

	Public Sub BindData() Implements IVendorAdjustment.BindData
		' Mono takes no data member on the designer's Type data source, and so drops the
		' designer's data members: the chain is joined again here, the vendor list first.
		bsVendorAdjustment.DataSource = Nothing
		bsVendor.DataSource = _presenter.DataService.DataRSR
		bsVendor.DataMember = "cRSRVendorList"
		' The member is set before the source is attached, so the binding resolves
		' FilteredVendorAdj on the vendor that is current once bsVendor is assigned.
		bsVendorAdjustment.DataMember = "FilteredVendorAdj"
		bsVendorAdjustment.DataSource = bsVendor
		bsARFAdj.DataMember = "cARFD5AdjustmentList"

		'Set the combo list on the navigator
		NavigatorControl.DisplayMember = "Description"
		NavigatorControl.ValueMember = "ID"
		' The navigator combo lists the filtered adjustments by Description and selects by ID.
		NavigatorControl.BindingSource = bsVendorAdjustment

		'Set the MRCCode
		cboMRCCode.DisplayMember = "ErrorCodeDescription"
		cboMRCCode.ValueMember = "CodeValue"
		cboMRCCode.DataSource = _presenter.ClaimErrorCodeList

		'Set the Org MRCCode
		cboOrigMRCCode.DisplayMember = "ErrorCodeDescription"
		cboOrigMRCCode.ValueMember = "CodeValue"
		cboOrigMRCCode.DataSource = _presenter.ClaimOrigErrorCodeList

		' Starts in the unapproved group; FilterAdjustmentRecords fills FilteredVendorAdj and
		' applies lock state and rights for it.
		rdoUnapproved.Checked = True
		FilterAdjustmentRecords()
	End Sub

	''' <summary>
	''' Refilters with the current radio choice, then searches the filtered list linearly for the
	''' same ID; if the item is not in that group, the position stays where refiltering left it.
	''' </summary>
	Public Sub BindData(ByVal CurrentItem As cVendorAdjustment) Implements IVendorAdjustment.BindData
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'This overload procedure is used by the Add/Edit process to move back to the 
		' parent when complete.
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		bsVendor.DataSource = _presenter.DataService.DataRSR
		FilterAdjustmentRecords()
		For i As Integer = 0 To bsVendorAdjustment.Count - 1
			If CType(bsVendorAdjustment(i), cVendorAdjustment).ID = CurrentItem.ID Then
				bsVendorAdjustment.Position = i
				Exit For
			End If
		Next
	End Sub

	''' <summary>
	''' value True locks the form; a Sent selection also locks most fields even in edit. Example:
	''' editing in Sent leaves only the comment and manual close date editable; editing in
	''' Unapproved keeps the manual close date read-only. Required markers appear only on editable
	''' fields.
	''' </summary>
	Protected Overrides Sub MakeReadOnly(ByVal value As Boolean) Implements IVendorAdjustment.MakeReadOnly
		Dim isOnlineEBT As Boolean
		Dim isSent As Boolean = rdoSent.Checked

		txtDescription.ReadOnly = value OrElse isSent
		txtDescription.TabStop = Not value AndAlso Not isSent
		chkApprove.Enabled = _canApprove AndAlso Not value AndAlso Not isSent
		chkApprove.TabStop = Not value AndAlso Not isSent
		rdoType.ReadOnly = value OrElse isSent
		rdoType.TabStop = Not value AndAlso Not isSent
		rdoAdjustmentType.ReadOnly = value OrElse isSent
		rdoAdjustmentType.TabStop = Not value AndAlso Not isSent
		txtAmountValue.ReadOnly = value OrElse isSent
		txtAmountValue.TabStop = Not value AndAlso Not isSent
		txtMemo.ReadOnly = value OrElse isSent
		txtMemo.TabStop = Not value AndAlso Not isSent
		' Comment follows only value, so sent adjustments can still take comments; OnEditItemClick
		' focuses it for that case.
		txtCommentValue.ReadOnly = value
		txtCommentValue.TabStop = Not value
		' Manual close date is editable only for sent records in edit mode.
		If isSent Then
			dtmManualCloseDt.ReadOnly = value
			dtmManualCloseDt.TabStop = Not value
		Else
			dtmManualCloseDt.ReadOnly = True
			dtmManualCloseDt.TabStop = False
		End If
		cboMRCCode.ReadOnly = value OrElse isSent
		cboMRCCode.TabStop = Not value
		dtePayment.ReadOnly = value OrElse isSent
		dtePayment.TabStop = Not value

		extBase.SetRequired(lblDescription, Not value AndAlso Not isSent)
		extBase.SetRequired(lblType, Not value AndAlso Not isSent)
		extBase.SetRequired(lblAdjustmentType, Not value AndAlso Not isSent)
		extBase.SetRequired(lblAmount, Not value AndAlso Not isSent)
		extBase.SetRequired(lblPayment, Not value AndAlso Not isSent)

		' IsOnlineEBT is nullable; Nothing counts as not online. Memo is required only for online
		' EBT, where OnLoad relabels it "Payor".
		isOnlineEBT = _presenter.IsOnlineEBT().HasValue AndAlso _presenter.IsOnlineEBT().Value
		If isOnlineEBT Then
			extBase.SetRequired(lblMemo, Not value AndAlso Not isSent)
		End If

		' Original-transaction fields start locked and optional here; SetRequiredBasedOnSelection
		' unlocks them when the type is Transaction.
		txtPANValue.ReadOnly = True
		txtPANValue.TabStop = False
		cboOrigMRCCode.ReadOnly = True
		cboOrigMRCCode.TabStop = False
		txtSysTraceAuditNrValue.ReadOnly = True
		txtSysTraceAuditNrValue.TabStop = False
		dtmDate.ReadOnly = True
		dtmDate.TabStop = False
		dtmTime.Enabled = False
		dtmTime.TabStop = False
		txtInsitutitonIdValue.ReadOnly = True
		txtInsitutitonIdValue.TabStop = False
		grdARD5Records.TabStop = False

		extBase.SetRequired(lblPAN, False)
		extBase.SetRequired(lblOrigMRCCode, False)
		extBase.SetRequired(lblOrigTraceNr, False)
		extBase.SetRequired(lblDate, False)
		extBase.SetRequired(lblTime, False)
		extBase.SetRequired(lblInsitutionId, False)
		extBase.SetRequired(lblMRCCode, False)
	End Sub

	''' <summary>
	''' List-change events are turned off before each reference is dropped, so ListChanged and
	''' CurrentChanged handlers do not fire during teardown; afterwards CurrentVendorAdj returns
	''' Nothing.
	''' </summary>
	Public Sub PrepareToClose() Implements IVendorAdjustment.PrepareToClose

		If Not bsVendor Is Nothing Then
			bsVendor.RaiseListChangedEvents = False
			bsVendor = Nothing
		End If
		If Not bsVendorAdjustment Is Nothing Then
			bsVendorAdjustment.RaiseListChangedEvents = False
			bsVendorAdjustment = Nothing
		End If
		If Not bsARFAdj Is Nothing Then
			bsARFAdj.RaiseListChangedEvents = False
			bsARFAdj = Nothing
		End If

		If Not extBase Is Nothing Then
			' CleanUp runs before Dispose.
			extBase.CleanUp()
			extBase.Dispose()
			extBase = Nothing
		End If
	End Sub

	''' <summary>
	''' txtFocus is a neutral target; the add, edit and approve paths move focus here first to take
	''' it off whatever editor held it.
	''' </summary>
	Public Sub SetFocus() Implements IVendorAdjustment.SetFocus
		Me.txtFocus.Focus()
	End Sub

#End Region

#Region "Private Methods"

	Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
		' The presenter is readied before any layout decision that reads IsOnlineEBT or
		' IsEBTState.
		_presenter.OnViewReady()

		' Nothing or False gives the layout with the type choice, original-data group, manual
		' close date and PAN; its payment date shows only for EBT states. Online EBT hides those,
		' shows the payment label, grows the form to 750 high and renames memo to "Payor".
		If _presenter.IsOnlineEBT Is Nothing OrElse Not _presenter.IsOnlineEBT Then
			Me.lblType.Visible = True
			Me.rdoType.Visible = True
			Me.grpOriginalData.Visible = True
			Me.lblManualCloseDate.Visible = True
			Me.dtmManualCloseDt.Visible = True
			Me.lblPayment.Visible = False
			Me.lblPAN.Visible = True
			Me.txtPANValue.Visible = True
			Me.dtePayment.Visible = _presenter.IsEBTState AndAlso Not _presenter.IsOnlineEBT().GetValueOrDefault()
		Else
			Me.lblType.Visible = False
			Me.rdoType.Visible = False
			Me.grpOriginalData.Visible = False
			Me.lblManualCloseDate.Visible = False
			Me.dtmManualCloseDt.Visible = False
			Me.lblPayment.Visible = True
			Me.lblPAN.Visible = False
			Me.txtPANValue.Visible = False
			Me.dtePayment.Visible = _presenter.IsEBTState AndAlso CBool(_presenter.IsOnlineEBT)
			Me.Height = 750
			lblMemo.Text = "Payor"
		End If
		' All fields start locked before the base load runs.
		MakeReadOnly(True)
		grdARD5Records.SetGridStyle()

		MyBase.OnLoad(e)
		' The navigator combo is widened to 320 by 25 after the base load.
		Me.NavigatorControl.cboNavigator.Size = New System.Drawing.Size(320, 25)
	End Sub

	''' <summary>
	''' Rights depend on the selected group. Example: a user with CanEdit and CanDelete but no
	''' approval permission may edit and delete in Unapproved, do neither in Approved, and only edit
	''' in Sent. Without unit access, all rights are False.
	''' </summary>
	Protected Overrides Sub SetSecurity()
		Dim vendor As cRSRVendor = _presenter.DataService.VendorRSR()
		If _unitAccess Is Nothing AndAlso Not vendor Is Nothing Then
			_unitAccess = _presenter.GetAccess("Adjustments", vendor.LA_ID)
		End If

		If Not _unitAccess Is Nothing Then
			Dim ApprovalLevel As Level = _presenter.GetExecutePermissionLevel("EBT Vendor Adjustment Approval")
			_canApprove = ApprovalLevel <> Level.None
			Me._canAdd = _unitAccess.CanAdd
			If Me.rdoApproved.Checked Then
				Me._canEdit = (_unitAccess.CanEdit AndAlso _canApprove)
				Me._canDelete = (_unitAccess.CanDelete AndAlso _canApprove)
			Else
				Me._canEdit = _unitAccess.CanEdit
				Me._canDelete = (_unitAccess.CanDelete AndAlso Not rdoSent.Checked)
			End If
		Else
			Me._canAdd = False
			Me._canEdit = False
			Me._canDelete = False
		End If
		MyBase.SetSecurity()
	End Sub

	''' <summary>
	''' New adjustments are unapproved, so the Unapproved group is selected and refiltered before
	''' the base adds the record to that list.
	''' </summary>
	Protected Overrides Sub OnAddNewItemClick()
		SetFocus()
		rdoUnapproved.Checked = True
		FilterAdjustmentRecords()
		MyBase.OnAddNewItemClick()
		txtDescription.Focus()
	End Sub

	''' <summary>
	''' Sent records only take comments. Otherwise type-driven requirements are reapplied, and a
	''' failed validation blocks navigation and group switching until the record is valid.
	''' </summary>
	Protected Overrides Sub OnEditItemClick()
		SetFocus()
		MyBase.OnEditItemClick()
		If rdoSent.Checked Then
			txtCommentValue.Focus()
		Else
			SetRequiredBasedOnSelection()
			txtDescription.Focus()
			If Not CurrentVendorAdj Is Nothing Then
				Dim ValidateStatus As Boolean = _presenter.Validate(CurrentVendorAdj)
				NavigatorControl.EnableNavigation = ValidateStatus
				rdoUnapproved.Enabled = ValidateStatus
				rdoApproved.Enabled = ValidateStatus
				rdoSent.Enabled = ValidateStatus
			End If
		End If
	End Sub

	''' <summary>
	''' Returns the confirmation answer even when nothing was removed. Saved records go to the
	''' deleted list. ARF records pointing at this adjustment are unlinked: VendorAdj_ID and the
	''' ARF's adjustment list are cleared, and any D4 IncludeVenAdjIn of True becomes Nothing, while
	''' False is left.
	''' </summary>
	Protected Overrides Function DeleteItem() As Boolean
		Dim DeleteOK As Boolean = _presenter.GetDeleteConfirmation("Adjustment")
		If DeleteOK Then
			If bsVendorAdjustment.Count > 0 AndAlso Not CurrentVendorAdj Is Nothing Then
				' Remove the current adjustment rec from the record
				If Not CurrentVendorAdj.isNew Then
					'The record was in the collection so add it to the delete list
					CurrentVendor.cVendorAdjustmentDeletedList.Add(CurrentVendorAdj)
				End If

				If CurrentVendor.cARFList.Count > 0 Then
					Dim ClientList As New ClientList(Of cARF)
					Dim ARFSearch As New Hashtable
					Dim ResetRecord As cARF
					Dim ARFD4Record As cARFD4
					ARFSearch.Add("VendorAdj_Id", CurrentVendorAdj.ID)
					CurrentVendor.cARFList.FindIntheList(ARFSearch, ClientList)
					For Each ResetRecord In ClientList
						ResetRecord.VendorAdj_ID = Nothing
						ResetRecord.VendorAdjList.Clear()
						For Each ARFD4Record In ResetRecord.cARFD4List
							If ARFD4Record.IncludeVenAdjIn.HasValue Then
								If ARFD4Record.IncludeVenAdjIn.Value Then
									ARFD4Record.IncludeVenAdjIn = Nothing
								End If
							End If
						Next ARFD4Record
					Next ResetRecord
				End If
				' Removed from the master list first; RemoveCurrent then removes it from the
				' filtered list shown in the navigator.
				CurrentVendor.cVendorAdjustmentList.Remove(CurrentVendorAdj)
				bsVendorAdjustment.RemoveCurrent()
				_presenter.ClearAllMessages()

				' Validation may have disabled the group buttons, so they are re-enabled once the
				' record is gone.
				rdoApproved.Enabled = True
				rdoUnapproved.Enabled = True
				rdoSent.Enabled = True
			End If
		End If
		Return DeleteOK
	End Function

	''' <summary>
	''' The presenter builds the adjustment for the current vendor, and it is also added to the
	''' master list, so it survives later refiltering of FilteredVendorAdj.
	''' </summary>
	Private Sub bsVendorAdjustment_AddingNew(ByVal sender As Object, ByVal e As AddingNewEventArgs) Handles bsVendorAdjustment.AddingNew
		If Not CurrentVendor Is Nothing Then
			e.NewObject = _presenter.CreateNewVendorAdj(CurrentVendor.ID)
			CurrentVendor.cVendorAdjustmentList.Add(DirectCast(e.NewObject, cVendorAdjustment))
		End If
	End Sub

	Private Sub bsVendorAdjustment_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsVendorAdjustment.CurrentChanged
		' Only new records are validated when the current item changes, and only while
		' _enableValidate is set.
		If _enableValidate AndAlso Not _presenter Is Nothing AndAlso Not NavigatorControl.BindingSource Is Nothing Then
			If Not CurrentVendorAdj Is Nothing AndAlso CurrentVendorAdj.isNew Then
				Dim validateStatus As Boolean = _presenter.Validate(CurrentVendorAdj)
				NavigatorControl.EnableNavigation = validateStatus
				rdoUnapproved.Enabled = validateStatus
				rdoApproved.Enabled = validateStatus
				rdoSent.Enabled = validateStatus
			End If
		End If
	End Sub

	Private Sub bsVendorAdjustment_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles bsVendorAdjustment.ListChanged
		If Not _presenter Is Nothing AndAlso _enableValidate Then
			If Not bsVendorAdjustment.Current Is Nothing Then
				' Revalidates on item add or edit, so navigation and group buttons follow the
				' record's validity as the user types.
				If e.ListChangedType = ListChangedType.ItemAdded OrElse e.ListChangedType = ListChangedType.ItemChanged Then
					Dim validateStatus As Boolean = _presenter.Validate(CType(bsVendorAdjustment.Current, cVendorAdjustment))
					NavigatorControl.EnableNavigation = validateStatus
					rdoUnapproved.Enabled = validateStatus
					rdoApproved.Enabled = validateStatus
					rdoSent.Enabled = validateStatus
				End If
			End If
		End If
	End Sub

	Private Sub rdoApproved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoApproved.Click
		' Validation is switched off before refiltering, so the binding events raised by
		' ResetBindings do not validate records or disable the radios.
		_enableValidate = False
		FilterAdjustmentRecords()
	End Sub

	Private Sub rdoUnapproved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUnapproved.Click
		_enableValidate = False
		FilterAdjustmentRecords()
	End Sub

	Private Sub rdoSent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSent.Click
		_enableValidate = False
		FilterAdjustmentRecords()
	End Sub

	Private Sub rdoType_YesNoValueChanged(ByVal sender As Object, ByVal e As TALMEBEX.Infrastructure.Control.YesNoValueChangedEventArgs) Handles rdoType.YesNoValueChanged
		SetRequiredBasedOnSelection()
	End Sub

	Private Sub chkApprove_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkApprove.CheckStateChanged
		' Stamps the logged-in staff member as approver when checked and clears it when unchecked;
		' does nothing while _enableValidate is False.
		If Not CurrentVendorAdj Is Nothing AndAlso _enableValidate Then
			If chkApprove.Checked Then
				CurrentVendorAdj.ApprovedStfpID = _presenter.LoginStaffId
				CurrentVendorAdj.ApprovedStaffPerson = _presenter.LoginStaffPerson
			Else
				CurrentVendorAdj.ApprovedStfpID = Nothing
				CurrentVendorAdj.ApprovedStaffPerson = String.Empty
			End If
			SetFocus()
			chkApprove.Focus()
		End If
	End Sub

	Private Sub VendorAdjustment_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
	End Sub

	Private Sub SetRequiredBasedOnSelection()
		Dim IsTransIDSummary As Boolean?
		Dim blnIsSummary As Boolean

		' YesText is "Summary" and NoText is "Transaction", so blnIsSummary is True for Summary.
		' Summary makes the original-data fields optional and read-only; Transaction makes them
		' required and editable.
		IsTransIDSummary = rdoType.NullableValue
		' With no type chosen, requirements and lock state stay as they are.
		If IsTransIDSummary.HasValue Then
			blnIsSummary = IsTransIDSummary.Value
			extBase.SetRequired(lblMRCCode, Not blnIsSummary)
			extBase.SetRequired(lblPAN, Not blnIsSummary)
			extBase.SetRequired(lblOrigMRCCode, Not blnIsSummary)
			extBase.SetRequired(lblOrigTraceNr, Not blnIsSummary)
			extBase.SetRequired(lblDate, Not blnIsSummary)
			extBase.SetRequired(lblTime, Not blnIsSummary)
			extBase.SetRequired(lblInsitutionId, Not blnIsSummary)
			'Change the appearance based on the radio button
			cboOrigMRCCode.ReadOnly = blnIsSummary
			cboOrigMRCCode.TabStop = Not blnIsSummary
			dtmDate.ReadOnly = blnIsSummary
			dtmDate.TabStop = Not blnIsSummary
			dtmTime.Enabled = Not blnIsSummary
			dtmTime.TabStop = Not blnIsSummary

			txtPANValue.ReadOnly = blnIsSummary
			txtPANValue.TabStop = Not blnIsSummary
			txtSysTraceAuditNrValue.ReadOnly = blnIsSummary
			txtSysTraceAuditNrValue.TabStop = Not blnIsSummary
			txtInsitutitonIdValue.ReadOnly = blnIsSummary
			txtInsitutitonIdValue.TabStop = Not blnIsSummary

			' Switching to Summary wipes the original-transaction values on the record; each
			' ReadValue pushes the cleared value back into its control at once. Time becomes
			' Date.Now rather than Nothing.
			If blnIsSummary AndAlso Not CurrentVendorAdj Is Nothing Then
				'Change the databindings if summary
				CurrentVendorAdj.CardNr = Nothing
				txtPANValue.DataBindings(0).ReadValue()
				CurrentVendorAdj.OrigMRCCd = String.Empty
				cboOrigMRCCode.DataBindings(0).ReadValue()
				CurrentVendorAdj.OrigSysTraceAuditNr = Nothing
				txtSysTraceAuditNrValue.DataBindings(0).ReadValue()
				CurrentVendorAdj.OrigDate = Nothing
				dtmDate.DataBindings(0).ReadValue()
				CurrentVendorAdj.Time = Date.Now
				dtmTime.DataBindings(0).ReadValue()
				CurrentVendorAdj.OrigAcqInstId = Nothing
				txtInsitutitonIdValue.DataBindings(0).ReadValue()

			End If

		End If


	End Sub

	''' <summary>
	''' Filters the master list by hashtable key and value: Unapproved matches ApprovedIn False;
	''' Approved matches ApprovedIn True with HasSentDt False; Sent matches both True. With no radio
	''' checked, the list stays empty.
	''' </summary>
	Private Sub FilterAdjustmentRecords()
		If Not CurrentVendor Is Nothing Then
			CurrentVendor.FilteredVendorAdj.Clear()
			Dim FilterAdj As New Hashtable
			Select Case True
				Case rdoUnapproved.Checked
					FilterAdj.Add("ApprovedIn", False)
					CurrentVendor.cVendorAdjustmentList.FindIntheList(FilterAdj, CurrentVendor.FilteredVendorAdj)
				Case rdoApproved.Checked
					FilterAdj.Add("ApprovedIn", True)
					FilterAdj.Add("HasSentDt", False)
					CurrentVendor.cVendorAdjustmentList.FindIntheList(FilterAdj, CurrentVendor.FilteredVendorAdj)
				Case rdoSent.Checked
					FilterAdj.Add("ApprovedIn", True)
					FilterAdj.Add("HasSentDt", True)
					CurrentVendor.cVendorAdjustmentList.FindIntheList(FilterAdj, CurrentVendor.FilteredVendorAdj)
			End Select
			' After the refresh, fields are relocked, rights are recomputed for the new group, and
			' Edit is enabled only with edit rights and at least one record.
			bsVendorAdjustment.ResetBindings(False)
			MakeReadOnly(True)
			SetSecurity()
			NavigatorControl.NavigatorEditIsEnabled = _canEdit AndAlso bsVendorAdjustment.Count > 0
		End If
	End Sub

#End Region

#Region "Properties"

	Public ReadOnly Property CurrentVendor() As cRSRVendor Implements IVendorAdjustment.CurrentVendor
		Get
			' Nothing when bsVendor has no current item.
			Return CType(bsVendor.Current, cRSRVendor)
		End Get
	End Property

	Public ReadOnly Property CurrentVendorAdj() As cVendorAdjustment Implements IVendorAdjustment.CurrentVendorAdj
		Get
			Dim CurrentItem As cVendorAdjustment = Nothing
			' Guarded because PrepareToClose sets bsVendorAdjustment to Nothing.
			If Not bsVendorAdjustment Is Nothing Then
				CurrentItem = CType(bsVendorAdjustment.Current, cVendorAdjustment)
			End If
			Return CurrentItem
		End Get
	End Property

#End Region

End Class
