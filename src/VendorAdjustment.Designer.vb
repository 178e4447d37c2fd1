<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VendorAdjustment
	Inherits TALMEBEX.Infrastructure.Layout.BaseClass_Navigator_Form

	'Overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Me.rdoUnapproved = New System.Windows.Forms.RadioButton
		Me.rdoApproved = New System.Windows.Forms.RadioButton
		Me.rdoSent = New System.Windows.Forms.RadioButton
		Me.txtDescription = New System.Windows.Forms.TextBox
		Me.bsVendorAdjustment = New System.Windows.Forms.BindingSource(Me.components)
		Me.bsVendor = New System.Windows.Forms.BindingSource(Me.components)
		Me.lblDescription = New System.Windows.Forms.Label
		Me.extBase = New TALMEBEX.Infrastructure.Control.WICExtender(Me.components)
		Me.lblApprove = New System.Windows.Forms.Label
		Me.lblSentInfileValue = New System.Windows.Forms.Label
		Me.lblSentInFile = New System.Windows.Forms.Label
		Me.lblSendtDateValue = New System.Windows.Forms.Label
		Me.lblSentDate = New System.Windows.Forms.Label
		Me.txtAmountValue = New System.Windows.Forms.TextBox
		Me.lblAmount = New System.Windows.Forms.Label
		Me.lblMRCCode = New System.Windows.Forms.Label
		Me.txtPANValue = New System.Windows.Forms.TextBox
		Me.lblPAN = New System.Windows.Forms.Label
		Me.txtMemo = New System.Windows.Forms.TextBox
		Me.lblMemo = New System.Windows.Forms.Label
		Me.txtInsitutitonIdValue = New System.Windows.Forms.TextBox
		Me.txtSysTraceAuditNrValue = New System.Windows.Forms.TextBox
		Me.lblARFProcessedRecords = New System.Windows.Forms.Label
		Me.lblOrigMRCCode = New System.Windows.Forms.Label
		Me.lblOrigTraceNr = New System.Windows.Forms.Label
		Me.lblDate = New System.Windows.Forms.Label
		Me.lblTime = New System.Windows.Forms.Label
		Me.lblInsitutionId = New System.Windows.Forms.Label
		Me.lblType = New System.Windows.Forms.Label
		Me.lblApprovedByValue = New System.Windows.Forms.Label
		Me.lblApprovedBy = New System.Windows.Forms.Label
		Me.lblComment = New System.Windows.Forms.Label
		Me.lblTraceNr = New System.Windows.Forms.Label
		Me.txtCommentValue = New System.Windows.Forms.TextBox
		Me.lblTraceNrValue = New System.Windows.Forms.Label
		Me.lblAdjustmentType = New System.Windows.Forms.Label
		Me.lblManualCloseDate = New System.Windows.Forms.Label
		Me.lblPayment = New System.Windows.Forms.Label
		Me.chkApprove = New System.Windows.Forms.CheckBox
		Me.cboMRCCode = New TALMEBEX.Infrastructure.Control.WICComboBox
		Me.grpOriginalData = New System.Windows.Forms.GroupBox
		Me.dtmTime = New System.Windows.Forms.DateTimePicker
		Me.dtmDate = New TALMEBEX.Infrastructure.Control.WICDateTimePicker
		Me.cboOrigMRCCode = New TALMEBEX.Infrastructure.Control.WICComboBox
		Me.grdARD5Records = New TALMEBEX.Infrastructure.Control.WICDataGridView
		Me.FileNmDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.AdjustAmtDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.colBalance = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.VendIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.VendorAdjIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.IsNewDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
		Me.IsChangedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
		Me.AreDefaultsChangedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
		Me.OriginalValuesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DefaultValuesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.LocalModifiedDtDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.LocalInsertDtDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.ModifiedUserNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.ModifiedDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.LocalModifiedDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.bsARFAdj = New System.Windows.Forms.BindingSource(Me.components)
		Me.hpHelp = New System.Windows.Forms.HelpProvider
		Me.rdoType = New TALMEBEX.Infrastructure.Control.YesNoType
		Me.rdoAdjustmentType = New TALMEBEX.Infrastructure.Control.YesNoType
		Me.dtmManualCloseDt = New TALMEBEX.Infrastructure.Control.WICDateTimePicker
		Me.dtePayment = New TALMEBEX.Infrastructure.Control.WICDateTimePicker
		CType(Me.bsVendorAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.bsVendor, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpOriginalData.SuspendLayout()
		CType(Me.grdARD5Records, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.bsARFAdj, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'baseNavigatorUserControl
		'
		Me.baseNavigatorUserControl.Dock = System.Windows.Forms.DockStyle.Top
		Me.baseNavigatorUserControl.NavigatorAddIsEnabled = False
		Me.baseNavigatorUserControl.NavigatorAddIsUsed = True
		Me.baseNavigatorUserControl.NavigatorDeleteIsEnabled = False
		Me.baseNavigatorUserControl.NavigatorDeleteIsUsed = True
		Me.baseNavigatorUserControl.NavigatorEditIsEnabled = False
		Me.baseNavigatorUserControl.NavigatorEditIsUsed = True
		Me.baseNavigatorUserControl.NavigatorLabelText = "Description"
		Me.baseNavigatorUserControl.TabIndex = 0
		'
		'lblmodifiedDate
		'
		Me.lblmodifiedDate.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "LocalModifiedDate", True))
		Me.lblmodifiedDate.Location = New System.Drawing.Point(674, 838)
		Me.extBase.SetNeverResize(Me.lblmodifiedDate, False)
		Me.extBase.SetRequired(Me.lblmodifiedDate, False)
		Me.lblmodifiedDate.UseMnemonic = False
		'
		'lblModifiedUser
		'
		Me.lblModifiedUser.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "ModifiedUserName", True))
		Me.lblModifiedUser.Location = New System.Drawing.Point(10, 838)
		Me.extBase.SetNeverResize(Me.lblModifiedUser, False)
		Me.extBase.SetRequired(Me.lblModifiedUser, False)
		Me.lblModifiedUser.UseMnemonic = False
		'
		'txtFocus
		'
		Me.extBase.SetCanBeNegative(Me.txtFocus, False)
		Me.extBase.SetIntegerLength(Me.txtFocus, CType(0, Byte))
		Me.extBase.SetValueType(Me.txtFocus, TALMEBEX.Infrastructure.Control.AcceptedType.AllValues)
		'
		'rdoUnapproved
		'
		Me.rdoUnapproved.AutoSize = True
		Me.rdoUnapproved.Location = New System.Drawing.Point(187, 56)
		Me.rdoUnapproved.Name = "rdoUnapproved"
		Me.rdoUnapproved.Size = New System.Drawing.Size(84, 17)
		Me.rdoUnapproved.TabIndex = 402
		Me.rdoUnapproved.TabStop = True
		Me.rdoUnapproved.Text = "Unapproved"
		Me.extBase.SetToggle(Me.rdoUnapproved, False)
		Me.rdoUnapproved.UseVisualStyleBackColor = True
		'
		'rdoApproved
		'
		Me.rdoApproved.AutoSize = True
		Me.rdoApproved.Location = New System.Drawing.Point(305, 56)
		Me.rdoApproved.Name = "rdoApproved"
		Me.rdoApproved.Size = New System.Drawing.Size(72, 17)
		Me.rdoApproved.TabIndex = 403
		Me.rdoApproved.TabStop = True
		Me.rdoApproved.Text = "Approved"
		Me.extBase.SetToggle(Me.rdoApproved, False)
		Me.rdoApproved.UseVisualStyleBackColor = True
		'
		'rdoSent
		'
		Me.rdoSent.AutoSize = True
		Me.rdoSent.Location = New System.Drawing.Point(416, 56)
		Me.rdoSent.Name = "rdoSent"
		Me.rdoSent.Size = New System.Drawing.Size(47, 17)
		Me.rdoSent.TabIndex = 404
		Me.rdoSent.TabStop = True
		Me.rdoSent.Text = "Sent"
		Me.extBase.SetToggle(Me.rdoSent, False)
		Me.rdoSent.UseVisualStyleBackColor = True
		'
		'txtDescription
		'
		Me.extBase.SetCanBeNegative(Me.txtDescription, False)
		Me.txtDescription.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "Description", True))
		Me.extBase.SetIntegerLength(Me.txtDescription, CType(0, Byte))
		Me.txtDescription.Location = New System.Drawing.Point(186, 77)
		Me.txtDescription.MaxLength = 50
		Me.txtDescription.Name = "txtDescription"
		Me.txtDescription.Size = New System.Drawing.Size(373, 20)
		Me.txtDescription.TabIndex = 1
		Me.extBase.SetValueType(Me.txtDescription, TALMEBEX.Infrastructure.Control.AcceptedType.AllValues)
		'
		'bsVendorAdjustment
		'
		Me.bsVendorAdjustment.DataMember = "FilteredVendorAdj"
		Me.bsVendorAdjustment.DataSource = Me.bsVendor
		'
		'bsVendor
		'
		Me.bsVendor.DataMember = "cRSRVendorList"
		Me.bsVendor.DataSource = GetType(TALMEBEX.VendorManagement.DataModule.Interface.BusinessEntities.cVendorRSRDatasetEntity)
		'
		'lblDescription
		'
		Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDescription.Location = New System.Drawing.Point(73, 78)
		Me.lblDescription.Name = "lblDescription"
		Me.extBase.SetNeverResize(Me.lblDescription, True)
		Me.extBase.SetRequired(Me.lblDescription, False)
		Me.lblDescription.Size = New System.Drawing.Size(108, 13)
		Me.lblDescription.TabIndex = 405
		Me.lblDescription.Text = "Description"
		Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblDescription.UseMnemonic = False
		'
		'lblApprove
		'
		Me.lblApprove.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblApprove.Location = New System.Drawing.Point(116, 105)
		Me.lblApprove.Name = "lblApprove"
		Me.extBase.SetNeverResize(Me.lblApprove, True)
		Me.extBase.SetRequired(Me.lblApprove, False)
		Me.lblApprove.Size = New System.Drawing.Size(65, 13)
		Me.lblApprove.TabIndex = 408
		Me.lblApprove.Text = "Approve"
		Me.lblApprove.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblApprove.UseMnemonic = False
		'
		'lblSentInfileValue
		'
		Me.lblSentInfileValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "SentFileNm", True))
		Me.lblSentInfileValue.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSentInfileValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSentInfileValue.Location = New System.Drawing.Point(183, 126)
		Me.lblSentInfileValue.Name = "lblSentInfileValue"
		Me.extBase.SetNeverResize(Me.lblSentInfileValue, False)
		Me.extBase.SetRequired(Me.lblSentInfileValue, False)
		Me.lblSentInfileValue.Size = New System.Drawing.Size(209, 13)
		Me.lblSentInfileValue.TabIndex = 411
		Me.lblSentInfileValue.UseMnemonic = False
		'
		'lblSentInFile
		'
		Me.lblSentInFile.AutoSize = True
		Me.lblSentInFile.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSentInFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSentInFile.Location = New System.Drawing.Point(119, 126)
		Me.lblSentInFile.Name = "lblSentInFile"
		Me.extBase.SetNeverResize(Me.lblSentInFile, False)
		Me.extBase.SetRequired(Me.lblSentInFile, False)
		Me.lblSentInFile.Size = New System.Drawing.Size(63, 13)
		Me.lblSentInFile.TabIndex = 412
		Me.lblSentInFile.Text = "Sent in File:"
		Me.lblSentInFile.UseMnemonic = False
		'
		'lblSendtDateValue
		'
		Me.lblSendtDateValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "SentDt", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "MM/dd/yyyy"))
		Me.lblSendtDateValue.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSendtDateValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSendtDateValue.Location = New System.Drawing.Point(455, 125)
		Me.lblSendtDateValue.Name = "lblSendtDateValue"
		Me.extBase.SetNeverResize(Me.lblSendtDateValue, False)
		Me.extBase.SetRequired(Me.lblSendtDateValue, False)
		Me.lblSendtDateValue.Size = New System.Drawing.Size(147, 13)
		Me.lblSendtDateValue.TabIndex = 413
		Me.lblSendtDateValue.UseMnemonic = False
		'
		'lblSentDate
		'
		Me.lblSentDate.AutoSize = True
		Me.lblSentDate.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSentDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSentDate.Location = New System.Drawing.Point(397, 126)
		Me.lblSentDate.Name = "lblSentDate"
		Me.extBase.SetNeverResize(Me.lblSentDate, False)
		Me.extBase.SetRequired(Me.lblSentDate, False)
		Me.lblSentDate.Size = New System.Drawing.Size(59, 13)
		Me.lblSentDate.TabIndex = 414
		Me.lblSentDate.Text = "Sent Date:"
		Me.lblSentDate.UseMnemonic = False
		'
		'txtAmountValue
		'
		Me.extBase.SetCanBeNegative(Me.txtAmountValue, False)
		Me.txtAmountValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "AdjAmount", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "C2"))
		Me.extBase.SetIntegerLength(Me.txtAmountValue, CType(10, Byte))
		Me.txtAmountValue.Location = New System.Drawing.Point(186, 193)
		Me.txtAmountValue.MaxLength = 13
		Me.txtAmountValue.Name = "txtAmountValue"
		Me.txtAmountValue.Size = New System.Drawing.Size(136, 20)
		Me.txtAmountValue.TabIndex = 5
		Me.extBase.SetValueType(Me.txtAmountValue, TALMEBEX.Infrastructure.Control.AcceptedType.CurrencyDollarOnly)
		'
		'lblAmount
		'
		Me.lblAmount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAmount.Location = New System.Drawing.Point(74, 196)
		Me.lblAmount.Name = "lblAmount"
		Me.extBase.SetNeverResize(Me.lblAmount, True)
		Me.extBase.SetRequired(Me.lblAmount, False)
		Me.lblAmount.Size = New System.Drawing.Size(108, 13)
		Me.lblAmount.TabIndex = 422
		Me.lblAmount.Text = "Amount"
		Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblAmount.UseMnemonic = False
		'
		'lblMRCCode
		'
		Me.lblMRCCode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMRCCode.Location = New System.Drawing.Point(73, 223)
		Me.lblMRCCode.Name = "lblMRCCode"
		Me.extBase.SetNeverResize(Me.lblMRCCode, True)
		Me.extBase.SetRequired(Me.lblMRCCode, False)
		Me.lblMRCCode.Size = New System.Drawing.Size(108, 13)
		Me.lblMRCCode.TabIndex = 424
		Me.lblMRCCode.Text = "MRC Code"
		Me.lblMRCCode.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblMRCCode.UseMnemonic = False
		'
		'txtPANValue
		'
		Me.extBase.SetCanBeNegative(Me.txtPANValue, False)
		Me.txtPANValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "CardNr", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "#######0-#######0"))
		Me.extBase.SetIntegerLength(Me.txtPANValue, CType(16, Byte))
		Me.txtPANValue.Location = New System.Drawing.Point(185, 248)
		Me.txtPANValue.MaxLength = 16
		Me.txtPANValue.Name = "txtPANValue"
		Me.txtPANValue.Size = New System.Drawing.Size(137, 20)
		Me.txtPANValue.TabIndex = 7
		Me.extBase.SetValueType(Me.txtPANValue, TALMEBEX.Infrastructure.Control.AcceptedType.Integer)
		'
		'lblPAN
		'
		Me.lblPAN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPAN.Location = New System.Drawing.Point(72, 250)
		Me.lblPAN.Name = "lblPAN"
		Me.extBase.SetNeverResize(Me.lblPAN, True)
		Me.extBase.SetRequired(Me.lblPAN, False)
		Me.lblPAN.Size = New System.Drawing.Size(108, 13)
		Me.lblPAN.TabIndex = 426
		Me.lblPAN.Text = "PAN"
		Me.lblPAN.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblPAN.UseMnemonic = False
		'
		'txtMemo
		'
		Me.extBase.SetCanBeNegative(Me.txtMemo, False)
		Me.txtMemo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "Memo", True))
		Me.extBase.SetIntegerLength(Me.txtMemo, CType(0, Byte))
		Me.txtMemo.Location = New System.Drawing.Point(185, 276)
		Me.txtMemo.MaxLength = 44
		Me.txtMemo.Name = "txtMemo"
		Me.txtMemo.Size = New System.Drawing.Size(374, 20)
		Me.txtMemo.TabIndex = 8
		Me.extBase.SetValueType(Me.txtMemo, TALMEBEX.Infrastructure.Control.AcceptedType.AllValues)
		'
		'lblMemo
		'
		Me.lblMemo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMemo.Location = New System.Drawing.Point(74, 277)
		Me.lblMemo.Name = "lblMemo"
		Me.extBase.SetNeverResize(Me.lblMemo, True)
		Me.extBase.SetRequired(Me.lblMemo, False)
		Me.lblMemo.Size = New System.Drawing.Size(108, 13)
		Me.lblMemo.TabIndex = 428
		Me.lblMemo.Text = "Memo (to Vendor)"
		Me.lblMemo.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblMemo.UseMnemonic = False
		'
		'txtInsitutitonIdValue
		'
		Me.extBase.SetCanBeNegative(Me.txtInsitutitonIdValue, False)
		Me.txtInsitutitonIdValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "OrigAcqInstId", True))
		Me.extBase.SetIntegerLength(Me.txtInsitutitonIdValue, CType(11, Byte))
		Me.txtInsitutitonIdValue.Location = New System.Drawing.Point(166, 119)
		Me.txtInsitutitonIdValue.MaxLength = 11
		Me.txtInsitutitonIdValue.Name = "txtInsitutitonIdValue"
		Me.txtInsitutitonIdValue.Size = New System.Drawing.Size(97, 20)
		Me.txtInsitutitonIdValue.TabIndex = 14
		Me.extBase.SetValueType(Me.txtInsitutitonIdValue, TALMEBEX.Infrastructure.Control.AcceptedType.Integer)
		'
		'txtSysTraceAuditNrValue
		'
		Me.extBase.SetCanBeNegative(Me.txtSysTraceAuditNrValue, False)
		Me.txtSysTraceAuditNrValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "OrigSysTraceAuditNr", True))
		Me.extBase.SetIntegerLength(Me.txtSysTraceAuditNrValue, CType(0, Byte))
		Me.txtSysTraceAuditNrValue.Location = New System.Drawing.Point(166, 43)
		Me.txtSysTraceAuditNrValue.MaxLength = 6
		Me.txtSysTraceAuditNrValue.Name = "txtSysTraceAuditNrValue"
		Me.txtSysTraceAuditNrValue.Size = New System.Drawing.Size(97, 20)
		Me.txtSysTraceAuditNrValue.TabIndex = 11
		Me.extBase.SetValueType(Me.txtSysTraceAuditNrValue, TALMEBEX.Infrastructure.Control.AcceptedType.Integer)
		'
		'lblARFProcessedRecords
		'
		Me.lblARFProcessedRecords.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.lblARFProcessedRecords.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblARFProcessedRecords.Location = New System.Drawing.Point(186, 384)
		Me.lblARFProcessedRecords.Name = "lblARFProcessedRecords"
		Me.extBase.SetNeverResize(Me.lblARFProcessedRecords, False)
		Me.extBase.SetRequired(Me.lblARFProcessedRecords, False)
		Me.lblARFProcessedRecords.Size = New System.Drawing.Size(583, 13)
		Me.lblARFProcessedRecords.TabIndex = 439
		Me.lblARFProcessedRecords.Text = "ARF D5 Processed Records"
		Me.lblARFProcessedRecords.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblARFProcessedRecords.UseMnemonic = False
		'
		'lblOrigMRCCode
		'
		Me.lblOrigMRCCode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOrigMRCCode.Location = New System.Drawing.Point(52, 19)
		Me.lblOrigMRCCode.Name = "lblOrigMRCCode"
		Me.extBase.SetNeverResize(Me.lblOrigMRCCode, True)
		Me.extBase.SetRequired(Me.lblOrigMRCCode, False)
		Me.lblOrigMRCCode.Size = New System.Drawing.Size(108, 13)
		Me.lblOrigMRCCode.TabIndex = 440
		Me.lblOrigMRCCode.Text = "MRC Code"
		Me.lblOrigMRCCode.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblOrigMRCCode.UseMnemonic = False
		'
		'lblOrigTraceNr
		'
		Me.lblOrigTraceNr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOrigTraceNr.Location = New System.Drawing.Point(15, 46)
		Me.lblOrigTraceNr.Name = "lblOrigTraceNr"
		Me.extBase.SetNeverResize(Me.lblOrigTraceNr, True)
		Me.extBase.SetRequired(Me.lblOrigTraceNr, False)
		Me.lblOrigTraceNr.Size = New System.Drawing.Size(147, 17)
		Me.lblOrigTraceNr.TabIndex = 441
		Me.lblOrigTraceNr.Text = "System Trace Audit Number"
		Me.lblOrigTraceNr.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblOrigTraceNr.UseMnemonic = False
		'
		'lblDate
		'
		Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.Location = New System.Drawing.Point(52, 72)
		Me.lblDate.Name = "lblDate"
		Me.extBase.SetNeverResize(Me.lblDate, True)
		Me.extBase.SetRequired(Me.lblDate, False)
		Me.lblDate.Size = New System.Drawing.Size(108, 13)
		Me.lblDate.TabIndex = 442
		Me.lblDate.Text = "Date"
		Me.lblDate.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblDate.UseMnemonic = False
		'
		'lblTime
		'
		Me.lblTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTime.Location = New System.Drawing.Point(52, 98)
		Me.lblTime.Name = "lblTime"
		Me.extBase.SetNeverResize(Me.lblTime, True)
		Me.extBase.SetRequired(Me.lblTime, False)
		Me.lblTime.Size = New System.Drawing.Size(108, 13)
		Me.lblTime.TabIndex = 443
		Me.lblTime.Text = "Time"
		Me.lblTime.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblTime.UseMnemonic = False
		'
		'lblInsitutionId
		'
		Me.lblInsitutionId.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInsitutionId.Location = New System.Drawing.Point(51, 122)
		Me.lblInsitutionId.Name = "lblInsitutionId"
		Me.extBase.SetNeverResize(Me.lblInsitutionId, True)
		Me.extBase.SetRequired(Me.lblInsitutionId, False)
		Me.lblInsitutionId.Size = New System.Drawing.Size(108, 13)
		Me.lblInsitutionId.TabIndex = 444
		Me.lblInsitutionId.Text = "Institution ID"
		Me.lblInsitutionId.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblInsitutionId.UseMnemonic = False
		'
		'lblType
		'
		Me.lblType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblType.Location = New System.Drawing.Point(73, 148)
		Me.lblType.Name = "lblType"
		Me.extBase.SetNeverResize(Me.lblType, True)
		Me.extBase.SetRequired(Me.lblType, False)
		Me.lblType.Size = New System.Drawing.Size(108, 13)
		Me.lblType.TabIndex = 441
		Me.lblType.Text = "Type"
		Me.lblType.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblType.UseMnemonic = False
		'
		'lblApprovedByValue
		'
		Me.lblApprovedByValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "ApprovedStaffPerson", True))
		Me.lblApprovedByValue.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblApprovedByValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblApprovedByValue.Location = New System.Drawing.Point(457, 105)
		Me.lblApprovedByValue.Name = "lblApprovedByValue"
		Me.extBase.SetNeverResize(Me.lblApprovedByValue, False)
		Me.extBase.SetRequired(Me.lblApprovedByValue, False)
		Me.lblApprovedByValue.Size = New System.Drawing.Size(209, 13)
		Me.lblApprovedByValue.TabIndex = 446
		Me.lblApprovedByValue.UseMnemonic = False
		'
		'lblApprovedBy
		'
		Me.lblApprovedBy.AutoSize = True
		Me.lblApprovedBy.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblApprovedBy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblApprovedBy.Location = New System.Drawing.Point(383, 106)
		Me.lblApprovedBy.Name = "lblApprovedBy"
		Me.extBase.SetNeverResize(Me.lblApprovedBy, False)
		Me.extBase.SetRequired(Me.lblApprovedBy, False)
		Me.lblApprovedBy.Size = New System.Drawing.Size(73, 13)
		Me.lblApprovedBy.TabIndex = 447
		Me.lblApprovedBy.Text = "Approved By:"
		Me.lblApprovedBy.UseMnemonic = False
		'
		'lblComment
		'
		Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblComment.Location = New System.Drawing.Point(70, 321)
		Me.lblComment.Name = "lblComment"
		Me.extBase.SetNeverResize(Me.lblComment, True)
		Me.extBase.SetRequired(Me.lblComment, False)
		Me.lblComment.Size = New System.Drawing.Size(108, 13)
		Me.lblComment.TabIndex = 452
		Me.lblComment.Text = "Comment"
		Me.lblComment.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblComment.UseMnemonic = False
		'
		'lblTraceNr
		'
		Me.lblTraceNr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTraceNr.Location = New System.Drawing.Point(74, 302)
		Me.lblTraceNr.Name = "lblTraceNr"
		Me.extBase.SetNeverResize(Me.lblTraceNr, True)
		Me.extBase.SetRequired(Me.lblTraceNr, False)
		Me.lblTraceNr.Size = New System.Drawing.Size(108, 13)
		Me.lblTraceNr.TabIndex = 451
		Me.lblTraceNr.Text = "Trace Number"
		Me.lblTraceNr.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblTraceNr.UseMnemonic = False
		'
		'txtCommentValue
		'
		Me.extBase.SetCanBeNegative(Me.txtCommentValue, False)
		Me.txtCommentValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "Comment", True))
		Me.extBase.SetIntegerLength(Me.txtCommentValue, CType(0, Byte))
		Me.txtCommentValue.Location = New System.Drawing.Point(186, 321)
		Me.txtCommentValue.MaxLength = 500
		Me.txtCommentValue.Multiline = True
		Me.txtCommentValue.Name = "txtCommentValue"
		Me.txtCommentValue.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtCommentValue.Size = New System.Drawing.Size(533, 56)
		Me.txtCommentValue.TabIndex = 9
		Me.extBase.SetValueType(Me.txtCommentValue, TALMEBEX.Infrastructure.Control.AcceptedType.AllValues)
		'
		'lblTraceNrValue
		'
		Me.lblTraceNrValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsVendorAdjustment, "TraceNr", True))
		Me.lblTraceNrValue.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTraceNrValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTraceNrValue.Location = New System.Drawing.Point(186, 302)
		Me.lblTraceNrValue.Name = "lblTraceNrValue"
		Me.extBase.SetNeverResize(Me.lblTraceNrValue, False)
		Me.extBase.SetRequired(Me.lblTraceNrValue, False)
		Me.lblTraceNrValue.Size = New System.Drawing.Size(147, 13)
		Me.lblTraceNrValue.TabIndex = 450
		Me.lblTraceNrValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblTraceNrValue.UseMnemonic = False
		'
		'lblAdjustmentType
		'
		Me.lblAdjustmentType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAdjustmentType.Location = New System.Drawing.Point(72, 172)
		Me.lblAdjustmentType.Name = "lblAdjustmentType"
		Me.extBase.SetNeverResize(Me.lblAdjustmentType, True)
		Me.extBase.SetRequired(Me.lblAdjustmentType, False)
		Me.lblAdjustmentType.Size = New System.Drawing.Size(108, 13)
		Me.lblAdjustmentType.TabIndex = 455
		Me.lblAdjustmentType.Text = "Adjustment Type"
		Me.lblAdjustmentType.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblAdjustmentType.UseMnemonic = False
		'
		'lblManualCloseDate
		'
		Me.lblManualCloseDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblManualCloseDate.Location = New System.Drawing.Point(70, 805)
		Me.lblManualCloseDate.Name = "lblManualCloseDate"
		Me.extBase.SetNeverResize(Me.lblManualCloseDate, True)
		Me.extBase.SetRequired(Me.lblManualCloseDate, False)
		Me.lblManualCloseDate.Size = New System.Drawing.Size(108, 13)
		Me.lblManualCloseDate.TabIndex = 457
		Me.lblManualCloseDate.Text = "Manual Close Date"
		Me.lblManualCloseDate.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblManualCloseDate.UseMnemonic = False
		'
		'lblPayment
		'
		Me.lblPayment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPayment.Location = New System.Drawing.Point(352, 196)
		Me.lblPayment.Name = "lblPayment"
		Me.extBase.SetNeverResize(Me.lblPayment, True)
		Me.extBase.SetRequired(Me.lblPayment, False)
		Me.lblPayment.Size = New System.Drawing.Size(108, 13)
		Me.lblPayment.TabIndex = 458
		Me.lblPayment.Text = "Payment Effective Date"
		Me.lblPayment.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblPayment.UseMnemonic = False
		'
		'chkApprove
		'
		Me.chkApprove.AutoSize = True
		Me.chkApprove.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkApprove.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bsVendorAdjustment, "ApprovedIn", True))
		Me.chkApprove.Location = New System.Drawing.Point(185, 105)
		Me.chkApprove.Name = "chkApprove"
		Me.chkApprove.Size = New System.Drawing.Size(15, 14)
		Me.chkApprove.TabIndex = 2
		Me.chkApprove.UseVisualStyleBackColor = True
		'
		'cboMRCCode
		'
		Me.cboMRCCode.AllowNull = True
		Me.cboMRCCode.DataBindings.Add(New System.Windows.Forms.Binding("NullableValue", Me.bsVendorAdjustment, "MRCCd", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.cboMRCCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMRCCode.FormattingEnabled = True
		Me.cboMRCCode.Location = New System.Drawing.Point(186, 220)
		Me.cboMRCCode.MyActiveList = Nothing
		Me.cboMRCCode.MyList = Nothing
		Me.cboMRCCode.Name = "cboMRCCode"
		Me.cboMRCCode.ReadOnly = False
		Me.cboMRCCode.Size = New System.Drawing.Size(373, 21)
		Me.cboMRCCode.TabIndex = 6
		Me.cboMRCCode.Type = TALMEBEX.Infrastructure.Control.AcceptedType.AllValues
		'
		'grpOriginalData
		'
		Me.grpOriginalData.Controls.Add(Me.lblInsitutionId)
		Me.grpOriginalData.Controls.Add(Me.lblTime)
		Me.grpOriginalData.Controls.Add(Me.lblDate)
		Me.grpOriginalData.Controls.Add(Me.lblOrigTraceNr)
		Me.grpOriginalData.Controls.Add(Me.lblOrigMRCCode)
		Me.grpOriginalData.Controls.Add(Me.dtmTime)
		Me.grpOriginalData.Controls.Add(Me.dtmDate)
		Me.grpOriginalData.Controls.Add(Me.txtInsitutitonIdValue)
		Me.grpOriginalData.Controls.Add(Me.txtSysTraceAuditNrValue)
		Me.grpOriginalData.Controls.Add(Me.cboOrigMRCCode)
		Me.grpOriginalData.Location = New System.Drawing.Point(19, 650)
		Me.grpOriginalData.Name = "grpOriginalData"
		Me.grpOriginalData.Size = New System.Drawing.Size(700, 145)
		Me.grpOriginalData.TabIndex = 10
		Me.grpOriginalData.TabStop = False
		Me.grpOriginalData.Text = "Original Data Elements"
		'
		'dtmTime
		'
		Me.dtmTime.CustomFormat = "hh:mm tt"
		Me.dtmTime.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bsVendorAdjustment, "Time", True))
		Me.dtmTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtmTime.Location = New System.Drawing.Point(169, 95)
		Me.dtmTime.Name = "dtmTime"
		Me.dtmTime.ShowUpDown = True
		Me.dtmTime.Size = New System.Drawing.Size(94, 20)
		Me.dtmTime.TabIndex = 13
		'
		'dtmDate
		'
		Me.dtmDate.BindType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.BindTypes.DateTime
		Me.dtmDate.CalendarForeColor = System.Drawing.Color.Black
		Me.dtmDate.CalendarMonthBackground = System.Drawing.Color.FloralWhite
		Me.dtmDate.CanBeNull = True
		Me.dtmDate.CustomFormat = "MM/dd/yyyy"
		Me.dtmDate.DataBindings.Add(New System.Windows.Forms.Binding("NullableValue", Me.bsVendorAdjustment, "OrigDate", True, System.Windows.Forms.DataSourceUpdateMode.Never, Nothing, "MM/dd/yyyy"))
		Me.dtmDate.DateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
		Me.dtmDate.DateOnly = New Date(CType(0, Long))
		Me.dtmDate.DateType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.DateTypes.NonNullable
		Me.dtmDate.IncompleteDate = False
		Me.dtmDate.Location = New System.Drawing.Point(167, 68)
		Me.dtmDate.MaxDate = New Date(2079, 6, 6, 23, 59, 59, 0)
		Me.dtmDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
		Me.dtmDate.Name = "dtmDate"
		Me.dtmDate.NullableDateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
		Me.dtmDate.Offset = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("-05:00:00"))
		Me.dtmDate.ReadOnly = False
		Me.dtmDate.Size = New System.Drawing.Size(96, 20)
		Me.dtmDate.SuppressValidation = False
		Me.dtmDate.TabIndex = 12
		Me.dtmDate.UseTime = False
		Me.dtmDate.UseUTC = False
		Me.dtmDate.UsingShortDate = False
		Me.dtmDate.Value = New Date(CType(0, Long))
		'
		'cboOrigMRCCode
		'
		Me.cboOrigMRCCode.AllowNull = True
		Me.cboOrigMRCCode.DataBindings.Add(New System.Windows.Forms.Binding("NullableValue", Me.bsVendorAdjustment, "OrigMRCCd", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.cboOrigMRCCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboOrigMRCCode.FormattingEnabled = True
		Me.cboOrigMRCCode.Location = New System.Drawing.Point(166, 16)
		Me.cboOrigMRCCode.MyActiveList = Nothing
		Me.cboOrigMRCCode.MyList = Nothing
		Me.cboOrigMRCCode.Name = "cboOrigMRCCode"
		Me.cboOrigMRCCode.ReadOnly = False
		Me.cboOrigMRCCode.Size = New System.Drawing.Size(374, 21)
		Me.cboOrigMRCCode.TabIndex = 10
		Me.cboOrigMRCCode.Type = TALMEBEX.Infrastructure.Control.AcceptedType.AllValues
		'
		'grdARD5Records
		'
		Me.grdARD5Records.AddRowButton = Nothing
		Me.grdARD5Records.AllowUserToAddRows = False
		Me.grdARD5Records.AllowUserToDeleteRows = False
		Me.grdARD5Records.AllowUserToResizeColumns = False
		Me.grdARD5Records.AllowUserToResizeRows = False
		DataGridViewCellStyle10.BackColor = System.Drawing.Color.Lavender
		DataGridViewCellStyle10.ForeColor = System.Drawing.Color.MidnightBlue
		DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.CadetBlue
		DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.WhiteSmoke
		Me.grdARD5Records.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
		Me.grdARD5Records.AutoGenerateColumns = False
		Me.grdARD5Records.BackgroundColor = System.Drawing.SystemColors.Window
		Me.grdARD5Records.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.Color.MidnightBlue
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.Color.WhiteSmoke
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.grdARD5Records.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.grdARD5Records.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.grdARD5Records.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FileNmDataGridViewTextBoxColumn, Me.AdjustAmtDataGridViewTextBoxColumn, Me.colBalance, Me.VendIDDataGridViewTextBoxColumn, Me.VendorAdjIDDataGridViewTextBoxColumn, Me.IsNewDataGridViewCheckBoxColumn, Me.IsChangedDataGridViewCheckBoxColumn, Me.AreDefaultsChangedDataGridViewCheckBoxColumn, Me.OriginalValuesDataGridViewTextBoxColumn, Me.DefaultValuesDataGridViewTextBoxColumn, Me.LocalModifiedDtDataGridViewTextBoxColumn, Me.LocalInsertDtDataGridViewTextBoxColumn, Me.ModifiedUserNameDataGridViewTextBoxColumn, Me.ModifiedDateDataGridViewTextBoxColumn, Me.LocalModifiedDateDataGridViewTextBoxColumn})
		Me.grdARD5Records.DataSource = Me.bsARFAdj
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.CadetBlue
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.WhiteSmoke
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.grdARD5Records.DefaultCellStyle = DataGridViewCellStyle2
		Me.grdARD5Records.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		Me.grdARD5Records.EnableHeadersVisualStyles = False
		Me.grdARD5Records.GridColor = System.Drawing.SystemColors.Control
		Me.grdARD5Records.Location = New System.Drawing.Point(186, 397)
		Me.grdARD5Records.MultiSelect = False
		Me.grdARD5Records.Name = "grdARD5Records"
		Me.grdARD5Records.ReadOnly = True
		Me.grdARD5Records.RemoveRowButton = Nothing
		Me.grdARD5Records.RowEditing = -1
		Me.grdARD5Records.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.grdARD5Records.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
		Me.grdARD5Records.RowHeadersWidth = 21
		Me.grdARD5Records.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
		DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		Me.grdARD5Records.RowsDefaultCellStyle = DataGridViewCellStyle4
		Me.grdARD5Records.RowValid = True
		Me.grdARD5Records.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.grdARD5Records.Size = New System.Drawing.Size(583, 249)
		Me.grdARD5Records.TabIndex = 16
		'
		'FileNmDataGridViewTextBoxColumn
		'
		Me.FileNmDataGridViewTextBoxColumn.DataPropertyName = "FileNm"
		Me.FileNmDataGridViewTextBoxColumn.Frozen = True
		Me.FileNmDataGridViewTextBoxColumn.HeaderText = "ARF File Name"
		Me.FileNmDataGridViewTextBoxColumn.Name = "FileNmDataGridViewTextBoxColumn"
		Me.FileNmDataGridViewTextBoxColumn.ReadOnly = True
		Me.FileNmDataGridViewTextBoxColumn.Width = 315
		'
		'AdjustAmtDataGridViewTextBoxColumn
		'
		Me.AdjustAmtDataGridViewTextBoxColumn.DataPropertyName = "AdjustAmt"
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle5.Format = "C2"
		DataGridViewCellStyle5.NullValue = Nothing
		Me.AdjustAmtDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
		Me.AdjustAmtDataGridViewTextBoxColumn.HeaderText = "Amount"
		Me.AdjustAmtDataGridViewTextBoxColumn.Name = "AdjustAmtDataGridViewTextBoxColumn"
		Me.AdjustAmtDataGridViewTextBoxColumn.ReadOnly = True
		Me.AdjustAmtDataGridViewTextBoxColumn.Width = 110
		'
		'colBalance
		'
		Me.colBalance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.colBalance.DataPropertyName = "Balance"
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle6.Format = "$#,##0.#0"
		DataGridViewCellStyle6.NullValue = Nothing
		Me.colBalance.DefaultCellStyle = DataGridViewCellStyle6
		Me.colBalance.HeaderText = "Balance"
		Me.colBalance.Name = "colBalance"
		Me.colBalance.ReadOnly = True
		'
		'VendIDDataGridViewTextBoxColumn
		'
		Me.VendIDDataGridViewTextBoxColumn.DataPropertyName = "Vend_ID"
		Me.VendIDDataGridViewTextBoxColumn.HeaderText = "Vend_ID"
		Me.VendIDDataGridViewTextBoxColumn.Name = "VendIDDataGridViewTextBoxColumn"
		Me.VendIDDataGridViewTextBoxColumn.ReadOnly = True
		Me.VendIDDataGridViewTextBoxColumn.Visible = False
		'
		'VendorAdjIDDataGridViewTextBoxColumn
		'
		Me.VendorAdjIDDataGridViewTextBoxColumn.DataPropertyName = "VendorAdj_ID"
		Me.VendorAdjIDDataGridViewTextBoxColumn.HeaderText = "VendorAdj_ID"
		Me.VendorAdjIDDataGridViewTextBoxColumn.Name = "VendorAdjIDDataGridViewTextBoxColumn"
		Me.VendorAdjIDDataGridViewTextBoxColumn.ReadOnly = True
		Me.VendorAdjIDDataGridViewTextBoxColumn.Visible = False
		'
		'IsNewDataGridViewCheckBoxColumn
		'
		Me.IsNewDataGridViewCheckBoxColumn.DataPropertyName = "isNew"
		Me.IsNewDataGridViewCheckBoxColumn.HeaderText = "isNew"
		Me.IsNewDataGridViewCheckBoxColumn.Name = "IsNewDataGridViewCheckBoxColumn"
		Me.IsNewDataGridViewCheckBoxColumn.ReadOnly = True
		Me.IsNewDataGridViewCheckBoxColumn.Visible = False
		'
		'IsChangedDataGridViewCheckBoxColumn
		'
		Me.IsChangedDataGridViewCheckBoxColumn.DataPropertyName = "isChanged"
		Me.IsChangedDataGridViewCheckBoxColumn.HeaderText = "isChanged"
		Me.IsChangedDataGridViewCheckBoxColumn.Name = "IsChangedDataGridViewCheckBoxColumn"
		Me.IsChangedDataGridViewCheckBoxColumn.ReadOnly = True
		Me.IsChangedDataGridViewCheckBoxColumn.Visible = False
		'
		'AreDefaultsChangedDataGridViewCheckBoxColumn
		'
		Me.AreDefaultsChangedDataGridViewCheckBoxColumn.DataPropertyName = "AreDefaultsChanged"
		Me.AreDefaultsChangedDataGridViewCheckBoxColumn.HeaderText = "AreDefaultsChanged"
		Me.AreDefaultsChangedDataGridViewCheckBoxColumn.Name = "AreDefaultsChangedDataGridViewCheckBoxColumn"
		Me.AreDefaultsChangedDataGridViewCheckBoxColumn.ReadOnly = True
		Me.AreDefaultsChangedDataGridViewCheckBoxColumn.Visible = False
		'
		'OriginalValuesDataGridViewTextBoxColumn
		'
		Me.OriginalValuesDataGridViewTextBoxColumn.DataPropertyName = "OriginalValues"
		Me.OriginalValuesDataGridViewTextBoxColumn.HeaderText = "OriginalValues"
		Me.OriginalValuesDataGridViewTextBoxColumn.Name = "OriginalValuesDataGridViewTextBoxColumn"
		Me.OriginalValuesDataGridViewTextBoxColumn.ReadOnly = True
		Me.OriginalValuesDataGridViewTextBoxColumn.Visible = False
		'
		'DefaultValuesDataGridViewTextBoxColumn
		'
		Me.DefaultValuesDataGridViewTextBoxColumn.DataPropertyName = "DefaultValues"
		Me.DefaultValuesDataGridViewTextBoxColumn.HeaderText = "DefaultValues"
		Me.DefaultValuesDataGridViewTextBoxColumn.Name = "DefaultValuesDataGridViewTextBoxColumn"
		Me.DefaultValuesDataGridViewTextBoxColumn.ReadOnly = True
		Me.DefaultValuesDataGridViewTextBoxColumn.Visible = False
		'
		'LocalModifiedDtDataGridViewTextBoxColumn
		'
		Me.LocalModifiedDtDataGridViewTextBoxColumn.DataPropertyName = "LocalModifiedDt"
		Me.LocalModifiedDtDataGridViewTextBoxColumn.HeaderText = "LocalModifiedDt"
		Me.LocalModifiedDtDataGridViewTextBoxColumn.Name = "LocalModifiedDtDataGridViewTextBoxColumn"
		Me.LocalModifiedDtDataGridViewTextBoxColumn.ReadOnly = True
		Me.LocalModifiedDtDataGridViewTextBoxColumn.Visible = False
		'
		'LocalInsertDtDataGridViewTextBoxColumn
		'
		Me.LocalInsertDtDataGridViewTextBoxColumn.DataPropertyName = "LocalInsertDt"
		Me.LocalInsertDtDataGridViewTextBoxColumn.HeaderText = "LocalInsertDt"
		Me.LocalInsertDtDataGridViewTextBoxColumn.Name = "LocalInsertDtDataGridViewTextBoxColumn"
		Me.LocalInsertDtDataGridViewTextBoxColumn.ReadOnly = True
		Me.LocalInsertDtDataGridViewTextBoxColumn.Visible = False
		'
		'ModifiedUserNameDataGridViewTextBoxColumn
		'
		Me.ModifiedUserNameDataGridViewTextBoxColumn.DataPropertyName = "ModifiedUserName"
		Me.ModifiedUserNameDataGridViewTextBoxColumn.HeaderText = "ModifiedUserName"
		Me.ModifiedUserNameDataGridViewTextBoxColumn.Name = "ModifiedUserNameDataGridViewTextBoxColumn"
		Me.ModifiedUserNameDataGridViewTextBoxColumn.ReadOnly = True
		Me.ModifiedUserNameDataGridViewTextBoxColumn.Visible = False
		'
		'ModifiedDateDataGridViewTextBoxColumn
		'
		Me.ModifiedDateDataGridViewTextBoxColumn.DataPropertyName = "ModifiedDate"
		Me.ModifiedDateDataGridViewTextBoxColumn.HeaderText = "ModifiedDate"
		Me.ModifiedDateDataGridViewTextBoxColumn.Name = "ModifiedDateDataGridViewTextBoxColumn"
		Me.ModifiedDateDataGridViewTextBoxColumn.ReadOnly = True
		Me.ModifiedDateDataGridViewTextBoxColumn.Visible = False
		'
		'LocalModifiedDateDataGridViewTextBoxColumn
		'
		Me.LocalModifiedDateDataGridViewTextBoxColumn.DataPropertyName = "LocalModifiedDate"
		Me.LocalModifiedDateDataGridViewTextBoxColumn.HeaderText = "LocalModifiedDate"
		Me.LocalModifiedDateDataGridViewTextBoxColumn.Name = "LocalModifiedDateDataGridViewTextBoxColumn"
		Me.LocalModifiedDateDataGridViewTextBoxColumn.ReadOnly = True
		Me.LocalModifiedDateDataGridViewTextBoxColumn.Visible = False
		'
		'bsARFAdj
		'
		Me.bsARFAdj.DataMember = "cARFD5AdjustmentList"
		Me.bsARFAdj.DataSource = Me.bsVendorAdjustment
		'
		'hpHelp
		'
		Me.hpHelp.HelpNamespace = "TALMEBEX_Help.chm"
		'
		'rdoType
		'
		Me.rdoType.CanBeNull = True
		Me.rdoType.DataBindings.Add(New System.Windows.Forms.Binding("NullableValue", Me.bsVendorAdjustment, "Type", True))
		Me.rdoType.Location = New System.Drawing.Point(187, 147)
		Me.rdoType.Name = "rdoType"
		Me.rdoType.NoText = "Transaction"
		Me.rdoType.NoToggle = False
		Me.rdoType.ReadOnly = False
		Me.rdoType.Size = New System.Drawing.Size(190, 17)
		Me.rdoType.TabIndex = 3
		Me.rdoType.YesText = "Summary"
		'
		'rdoAdjustmentType
		'
		Me.rdoAdjustmentType.CanBeNull = True
		Me.rdoAdjustmentType.DataBindings.Add(New System.Windows.Forms.Binding("NullableValue", Me.bsVendorAdjustment, "AdjustmentType", True))
		Me.rdoAdjustmentType.Location = New System.Drawing.Point(186, 170)
		Me.rdoAdjustmentType.Name = "rdoAdjustmentType"
		Me.rdoAdjustmentType.NoText = "Debit"
		Me.rdoAdjustmentType.NoToggle = False
		Me.rdoAdjustmentType.ReadOnly = False
		Me.rdoAdjustmentType.Size = New System.Drawing.Size(159, 17)
		Me.rdoAdjustmentType.TabIndex = 4
		Me.rdoAdjustmentType.YesText = "Credit"
		'
		'dtmManualCloseDt
		'
		Me.dtmManualCloseDt.BindType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.BindTypes.DateTime
		Me.dtmManualCloseDt.CalendarForeColor = System.Drawing.Color.Black
		Me.dtmManualCloseDt.CalendarMonthBackground = System.Drawing.Color.FloralWhite
		Me.dtmManualCloseDt.CanBeNull = True
		Me.dtmManualCloseDt.CustomFormat = "MM/dd/yyyy"
		Me.dtmManualCloseDt.DataBindings.Add(New System.Windows.Forms.Binding("NullableValue", Me.bsVendorAdjustment, "ManualCloseDt", True))
		Me.dtmManualCloseDt.DateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
		Me.dtmManualCloseDt.DateOnly = New Date(CType(0, Long))
		Me.dtmManualCloseDt.DateType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.DateTypes.NonNullable
		Me.dtmManualCloseDt.IncompleteDate = False
		Me.dtmManualCloseDt.Location = New System.Drawing.Point(185, 801)
		Me.dtmManualCloseDt.MaxDate = New Date(2079, 6, 6, 23, 59, 59, 0)
		Me.dtmManualCloseDt.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
		Me.dtmManualCloseDt.Name = "dtmManualCloseDt"
		Me.dtmManualCloseDt.NullableDateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
		Me.dtmManualCloseDt.Offset = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("-05:00:00"))
		Me.dtmManualCloseDt.ReadOnly = False
		Me.dtmManualCloseDt.Size = New System.Drawing.Size(96, 20)
		Me.dtmManualCloseDt.SuppressValidation = False
		Me.dtmManualCloseDt.TabIndex = 15
		Me.dtmManualCloseDt.UseTime = False
		Me.dtmManualCloseDt.UseUTC = False
		Me.dtmManualCloseDt.UsingShortDate = False
		Me.dtmManualCloseDt.Value = New Date(CType(0, Long))
		'
		'dtePayment
		'
		Me.dtePayment.BindType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.BindTypes.DateOnly
		Me.dtePayment.CalendarForeColor = System.Drawing.Color.Black
		Me.dtePayment.CalendarMonthBackground = System.Drawing.Color.FloralWhite
		Me.dtePayment.CanBeNull = True
		Me.dtePayment.CustomFormat = "MM/dd/yyyy"
		Me.dtePayment.DataBindings.Add(New System.Windows.Forms.Binding("NullableDateOnly", Me.bsVendorAdjustment, "PaymentEffectiveDt", True))
		Me.dtePayment.DateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
		Me.dtePayment.DateOnly = New Date(CType(0, Long))
		Me.dtePayment.DateType = TALMEBEX.Infrastructure.Control.WICDateTimePicker.DateTypes.NonNullable
		Me.dtePayment.IncompleteDate = False
		Me.dtePayment.Location = New System.Drawing.Point(463, 193)
		Me.dtePayment.MaxDate = New Date(2079, 6, 6, 23, 59, 59, 0)
		Me.dtePayment.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
		Me.dtePayment.Name = "dtePayment"
		Me.dtePayment.NullableDateAsSaved = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("00:00:00"))
		Me.dtePayment.Offset = New System.DateTimeOffset(1, 1, 1, 0, 0, 0, 0, System.TimeSpan.Parse("-05:00:00"))
		Me.dtePayment.ReadOnly = False
		Me.dtePayment.Size = New System.Drawing.Size(96, 20)
		Me.dtePayment.SuppressValidation = False
		Me.dtePayment.TabIndex = 6
		Me.dtePayment.UseTime = False
		Me.dtePayment.UseUTC = False
		Me.dtePayment.UsingShortDate = False
		Me.dtePayment.Value = New Date(CType(0, Long))
		'
		'VendorAdjustment
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(800, 868)
		Me.Controls.Add(Me.dtePayment)
		Me.Controls.Add(Me.lblPayment)
		Me.Controls.Add(Me.lblManualCloseDate)
		Me.Controls.Add(Me.dtmManualCloseDt)
		Me.Controls.Add(Me.lblAdjustmentType)
		Me.Controls.Add(Me.rdoAdjustmentType)
		Me.Controls.Add(Me.lblComment)
		Me.Controls.Add(Me.lblTraceNr)
		Me.Controls.Add(Me.txtCommentValue)
		Me.Controls.Add(Me.lblTraceNrValue)
		Me.Controls.Add(Me.lblApprovedByValue)
		Me.Controls.Add(Me.lblApprovedBy)
		Me.Controls.Add(Me.lblType)
		Me.Controls.Add(Me.rdoType)
		Me.Controls.Add(Me.grdARD5Records)
		Me.Controls.Add(Me.lblARFProcessedRecords)
		Me.Controls.Add(Me.grpOriginalData)
		Me.Controls.Add(Me.txtMemo)
		Me.Controls.Add(Me.lblMemo)
		Me.Controls.Add(Me.txtPANValue)
		Me.Controls.Add(Me.lblPAN)
		Me.Controls.Add(Me.cboMRCCode)
		Me.Controls.Add(Me.lblMRCCode)
		Me.Controls.Add(Me.txtAmountValue)
		Me.Controls.Add(Me.lblAmount)
		Me.Controls.Add(Me.lblSendtDateValue)
		Me.Controls.Add(Me.lblSentDate)
		Me.Controls.Add(Me.lblSentInfileValue)
		Me.Controls.Add(Me.lblSentInFile)
		Me.Controls.Add(Me.lblApprove)
		Me.Controls.Add(Me.chkApprove)
		Me.Controls.Add(Me.txtDescription)
		Me.Controls.Add(Me.lblDescription)
		Me.Controls.Add(Me.rdoSent)
		Me.Controls.Add(Me.rdoApproved)
		Me.Controls.Add(Me.rdoUnapproved)
		Me.HeaderText = "Adjustments"
		Me.hpHelp.SetHelpKeyword(Me, "/Vendor_Management_Panels/Adjustments_Panel_(EBT_Only).htm")
		Me.hpHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
		Me.Name = "VendorAdjustment"
		Me.hpHelp.SetShowHelp(Me, True)
		Me.Controls.SetChildIndex(Me.rdoUnapproved, 0)
		Me.Controls.SetChildIndex(Me.rdoApproved, 0)
		Me.Controls.SetChildIndex(Me.rdoSent, 0)
		Me.Controls.SetChildIndex(Me.lblDescription, 0)
		Me.Controls.SetChildIndex(Me.txtDescription, 0)
		Me.Controls.SetChildIndex(Me.chkApprove, 0)
		Me.Controls.SetChildIndex(Me.lblApprove, 0)
		Me.Controls.SetChildIndex(Me.lblSentInFile, 0)
		Me.Controls.SetChildIndex(Me.lblSentInfileValue, 0)
		Me.Controls.SetChildIndex(Me.lblSentDate, 0)
		Me.Controls.SetChildIndex(Me.lblSendtDateValue, 0)
		Me.Controls.SetChildIndex(Me.lblAmount, 0)
		Me.Controls.SetChildIndex(Me.txtAmountValue, 0)
		Me.Controls.SetChildIndex(Me.lblMRCCode, 0)
		Me.Controls.SetChildIndex(Me.cboMRCCode, 0)
		Me.Controls.SetChildIndex(Me.lblPAN, 0)
		Me.Controls.SetChildIndex(Me.txtPANValue, 0)
		Me.Controls.SetChildIndex(Me.lblMemo, 0)
		Me.Controls.SetChildIndex(Me.txtMemo, 0)
		Me.Controls.SetChildIndex(Me.grpOriginalData, 0)
		Me.Controls.SetChildIndex(Me.lblARFProcessedRecords, 0)
		Me.Controls.SetChildIndex(Me.grdARD5Records, 0)
		Me.Controls.SetChildIndex(Me.rdoType, 0)
		Me.Controls.SetChildIndex(Me.lblType, 0)
		Me.Controls.SetChildIndex(Me.baseNavigatorUserControl, 0)
		Me.Controls.SetChildIndex(Me.txtFocus, 0)
		Me.Controls.SetChildIndex(Me.lblModifiedUser, 0)
		Me.Controls.SetChildIndex(Me.lblmodifiedDate, 0)
		Me.Controls.SetChildIndex(Me.lblApprovedBy, 0)
		Me.Controls.SetChildIndex(Me.lblApprovedByValue, 0)
		Me.Controls.SetChildIndex(Me.lblTraceNrValue, 0)
		Me.Controls.SetChildIndex(Me.txtCommentValue, 0)
		Me.Controls.SetChildIndex(Me.lblTraceNr, 0)
		Me.Controls.SetChildIndex(Me.lblComment, 0)
		Me.Controls.SetChildIndex(Me.rdoAdjustmentType, 0)
		Me.Controls.SetChildIndex(Me.lblAdjustmentType, 0)
		Me.Controls.SetChildIndex(Me.dtmManualCloseDt, 0)
		Me.Controls.SetChildIndex(Me.lblManualCloseDate, 0)
		Me.Controls.SetChildIndex(Me.lblPayment, 0)
		Me.Controls.SetChildIndex(Me.dtePayment, 0)
		CType(Me.bsVendorAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.bsVendor, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpOriginalData.ResumeLayout(False)
		Me.grpOriginalData.PerformLayout()
		CType(Me.grdARD5Records, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.bsARFAdj, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents rdoUnapproved As System.Windows.Forms.RadioButton
    Friend WithEvents rdoApproved As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSent As System.Windows.Forms.RadioButton
    Friend WithEvents extBase As TALMEBEX.Infrastructure.Control.WICExtender
	Friend WithEvents txtDescription As System.Windows.Forms.TextBox
	Friend WithEvents lblDescription As System.Windows.Forms.Label
	Friend WithEvents lblApprove As System.Windows.Forms.Label
	Friend WithEvents chkApprove As System.Windows.Forms.CheckBox
	Friend WithEvents lblSentInfileValue As System.Windows.Forms.Label
	Friend WithEvents lblSentInFile As System.Windows.Forms.Label
	Friend WithEvents lblSendtDateValue As System.Windows.Forms.Label
	Friend WithEvents lblSentDate As System.Windows.Forms.Label
	Friend WithEvents txtAmountValue As System.Windows.Forms.TextBox
	Friend WithEvents lblAmount As System.Windows.Forms.Label
	Friend WithEvents lblMRCCode As System.Windows.Forms.Label
	Friend WithEvents cboMRCCode As TALMEBEX.Infrastructure.Control.WICComboBox
	Friend WithEvents txtPANValue As System.Windows.Forms.TextBox
	Friend WithEvents lblPAN As System.Windows.Forms.Label
	Friend WithEvents txtMemo As System.Windows.Forms.TextBox
	Friend WithEvents lblMemo As System.Windows.Forms.Label
	Friend WithEvents grpOriginalData As System.Windows.Forms.GroupBox
	Friend WithEvents txtInsitutitonIdValue As System.Windows.Forms.TextBox
	Friend WithEvents txtSysTraceAuditNrValue As System.Windows.Forms.TextBox
	Friend WithEvents cboOrigMRCCode As TALMEBEX.Infrastructure.Control.WICComboBox
	Friend WithEvents dtmTime As System.Windows.Forms.DateTimePicker
	Friend WithEvents dtmDate As TALMEBEX.Infrastructure.Control.WICDateTimePicker
	Friend WithEvents grdARD5Records As TALMEBEX.Infrastructure.Control.WICDataGridView
	Friend WithEvents lblARFProcessedRecords As System.Windows.Forms.Label
	Friend WithEvents bsVendor As System.Windows.Forms.BindingSource
	Friend WithEvents bsVendorAdjustment As System.Windows.Forms.BindingSource
	Friend WithEvents bsARFAdj As System.Windows.Forms.BindingSource
    Friend WithEvents rdoType As TALMEBEX.Infrastructure.Control.YesNoType
	Friend WithEvents lblOrigMRCCode As System.Windows.Forms.Label
	Friend WithEvents lblOrigTraceNr As System.Windows.Forms.Label
	Friend WithEvents lblInsitutionId As System.Windows.Forms.Label
	Friend WithEvents lblTime As System.Windows.Forms.Label
	Friend WithEvents lblDate As System.Windows.Forms.Label
	Friend WithEvents lblType As System.Windows.Forms.Label
	Friend WithEvents FileNmDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents AdjustAmtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colBalance As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents VendIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents VendorAdjIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents IsNewDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
	Friend WithEvents IsChangedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
	Friend WithEvents AreDefaultsChangedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
	Friend WithEvents OriginalValuesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DefaultValuesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents LocalModifiedDtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents LocalInsertDtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents ModifiedUserNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents ModifiedDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents LocalModifiedDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents lblApprovedByValue As System.Windows.Forms.Label
	Friend WithEvents lblApprovedBy As System.Windows.Forms.Label
	Friend WithEvents lblComment As System.Windows.Forms.Label
	Friend WithEvents lblTraceNr As System.Windows.Forms.Label
	Friend WithEvents txtCommentValue As System.Windows.Forms.TextBox
	Friend WithEvents lblTraceNrValue As System.Windows.Forms.Label
	Friend WithEvents lblAdjustmentType As System.Windows.Forms.Label
    Friend WithEvents rdoAdjustmentType As TALMEBEX.Infrastructure.Control.YesNoType
    Friend WithEvents lblManualCloseDate As System.Windows.Forms.Label
    Friend WithEvents dtmManualCloseDt As TALMEBEX.Infrastructure.Control.WICDateTimePicker
    Friend WithEvents hpHelp As System.Windows.Forms.HelpProvider
	Friend WithEvents lblPayment As System.Windows.Forms.Label
	Friend WithEvents dtePayment As TALMEBEX.Infrastructure.Control.WICDateTimePicker

End Class
