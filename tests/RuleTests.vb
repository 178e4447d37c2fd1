Imports Microsoft.Practices.EnterpriseLibrary.Validation
Imports TALMEBEX.ErrorMessageController.Services
Imports TALMEBEX.Infrastructure.Control
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.UserController.Services
Imports TALMEBEX.VendorManagement.DataModule.Interface.BusinessEntities
Imports TALMEBEX.VendorManagementController.Services

''' <summary>The rules the jobs rest on: lists, validation, controls and services.</summary>
Public Class RuleTests

    Private Shared Function Adjustments(ParamArray descriptions() As String) As ClientList(Of cVendorAdjustment)
        Dim list As New ClientList(Of cVendorAdjustment)
        For Each description In descriptions
            list.Add(New cVendorAdjustment(False, Guid.Empty, True, False) With {.Description = description})
        Next
        Return list
    End Function

    <Fact>
    Public Sub FindIntheListMatchesEveryCriterionByNameWithoutCaseAndNullableByValue()
        Dim linked As Guid = Guid.NewGuid()
        Dim arfs As New ClientList(Of cARF) From {New cARF With {.VendorAdj_ID = linked}, New cARF, New cARF With {.VendorAdj_ID = Guid.NewGuid()}}
        Dim found As New ClientList(Of cARF)
        ' The key VendorAdj_Id differs in case from the property, and the Nullable Guid is matched
        ' by value, so only the first ARF qualifies.
        arfs.FindIntheList(New Hashtable From {{"VendorAdj_Id", linked}}, found)
        Assert.Equal({arfs(0)}, found)
        Dim list = Adjustments("a", "b", "c")
        list(1).ApprovedIn = True
        list(2).ApprovedIn = True
        list(2).SentDt = Date.Today
        Dim approved As New ClientList(Of cVendorAdjustment)
        ' Every criterion must hold: a fails ApprovedIn and c has a SentDt, leaving b.
        list.FindIntheList(New Hashtable From {{"ApprovedIn", True}, {"HasSentDt", False}}, approved)
        Assert.Equal({list(1)}, approved)
    End Sub

    <Fact>
    Public Sub SortListOrdersByThePropertyBothWays()
        Dim list = Adjustments("b", "c", "a")
        ' SortList reorders the list itself by the named property.
        list.SortList("Description", ListSortDirection.Ascending)
        Assert.Equal({"a", "b", "c"}, list.Select(Function(a) a.Description))
        list.SortList("Description", ListSortDirection.Descending)
        Assert.Equal({"c", "b", "a"}, list.Select(Function(a) a.Description))
    End Sub

    ''' <summary>
    ''' Traced by row: offline EBT Summary adds Payment Effective Date; non-EBT without Type asks
    ''' for Type; online EBT adds Payor but not Type; a non-EBT Transaction asks for the card and
    ''' original fields.
    ''' </summary>
    <Theory>
    <InlineData(True, False, True, "Description,Adjustment Type,Amount,Payment Effective Date")>
    <InlineData(False, False, Nothing, "Description,Adjustment Type,Amount,Type")>
    <InlineData(True, True, Nothing, "Description,Adjustment Type,Amount,Payment Effective Date,Payor")>
    <InlineData(False, Nothing, False, "Description,Adjustment Type,Amount,MRC Code,PAN,Original MRC Code,System Trace Audit Number,Date,Institution ID")>
    Public Sub ValidationAsksForTheFieldsOfTheLayoutAndType(ByVal isEbt As Boolean, ByVal online As Boolean?, ByVal summary As Boolean?, ByVal captions As String)
        Dim adjustment As New cVendorAdjustment(True, Guid.Empty, isEbt, online) With {.Type = summary}
        ' Each result is a WICValidationResult carrying the message ID as Message and the field
        ' caption as its first parameter.
        Dim results = Validation.Validate(Of cVendorAdjustment)(adjustment).Cast(Of WICValidationResult)()
        Assert.All(results, Sub(r) Assert.Equal(CStr(cVendorAdjustment.RequiredMessageId), r.Message))
        Assert.Equal(captions.Split(","c), results.Select(Function(r) CStr(r.Parameters(0))))
        ' Once the adjustment has a SentDt, none of these rules applies.
        adjustment.SentDt = Date.Today
        Assert.Empty(Validation.Validate(Of cVendorAdjustment)(adjustment))
    End Sub

    <Fact>
    Public Sub TextBoxesTakeOnlyWhatTheirTypeLengthAndSignAllow()
        Using extender As New WICExtender(New Container), pan As New TextBox, amount As New TextBox
            ' pan accepts digits only, at most three.
            extender.SetValueType(pan, AcceptedType.Integer)
            extender.SetIntegerLength(pan, 3)
            extender.SetValueType(amount, AcceptedType.CurrencyDollarOnly)
            extender.SetIntegerLength(amount, 2)
            Assert.True(extender.IsAccepted(pan, "7"c))
            Assert.False(extender.IsAccepted(pan, "."c))
            Assert.False(extender.IsAccepted(pan, "-"c))
            pan.Text = "123"
            Assert.False(extender.IsAccepted(pan, "4"c))
            ' Backspace is still accepted on a full box.
            Assert.True(extender.IsAccepted(pan, ChrW(8)))
            ' With $12 and the caret at the end, both dollar digits are used, yet a decimal point
            ' may still start the cents.
            amount.Text = "$12"
            amount.SelectionStart = 3
            Assert.False(extender.IsAccepted(amount, "3"c))
            Assert.True(extender.IsAccepted(amount, "."c))
            Assert.False(extender.IsAccepted(amount, "-"c))
            ' A minus sign is refused until the box may hold negative values.
            extender.SetCanBeNegative(amount, True)
            Assert.True(extender.IsAccepted(amount, "-"c))
        End Using
    End Sub

    <Fact>
    Public Sub YesNoHoldsTrueFalseOrNothingAndWritesTheUsersChoice()
        Dim adjustment As New cVendorAdjustment(True, Guid.Empty, True, False)
        Using form As New Form, choice As New YesNoType With {.YesText = "Summary", .NoText = "Transaction"}
            form.Controls.Add(choice)
            ' Never stops the binding from writing back, so the later check on adjustment.Type
            ' shows that the control writes the user's choice itself.
            choice.DataBindings.Add("NullableValue", adjustment, "Type", True, DataSourceUpdateMode.Never)
            form.Show()
            Dim raised As Integer = 0
            AddHandler choice.YesNoValueChanged, Sub() raised += 1
            Dim yes = CType(choice.Controls(0).Controls(0), RadioButton)
            Dim no = CType(choice.Controls(0).Controls(1), RadioButton)
            Assert.Null(choice.NullableValue)
            Assert.False(yes.Checked OrElse no.Checked)
            ' A value set in code moves the options but raises no YesNoValueChanged; only the
            ' click below counts.
            choice.NullableValue = False
            Assert.True(no.Checked AndAlso Not yes.Checked)
            Assert.Equal(0, raised)
            yes.PerformClick()
            Assert.True(choice.NullableValue)
            Assert.True(adjustment.Type)
            Assert.Equal(1, raised)
        End Using
    End Sub

    <Fact>
    Public Sub PickersAndCombosShowNothingAsEmptyAndWriteTheUsersPick()
        Dim adjustment As New cVendorAdjustment(True, Guid.Empty, True, False) With {.OrigDate = Date.Today, .MRCCd = "A01"}
        Using form As New Form, picker As New WICDateTimePicker With {.MinDate = New Date(1900, 1, 1), .CustomFormat = "MM/dd/yyyy"}, combo As New WICComboBox
            form.Controls.AddRange({picker, combo})
            combo.DisplayMember = "ErrorCodeDescription"
            combo.ValueMember = "CodeValue"
            picker.DataBindings.Add("NullableValue", adjustment, "OrigDate", True, DataSourceUpdateMode.Never)
            combo.DataBindings.Add("NullableValue", adjustment, "MRCCd", True, DataSourceUpdateMode.Never)
            form.Show()
            ' With False the retired A09 is included, giving two entries; MRCCd A01 selects
            ' Duplicate once the source is set.
            combo.DataSource = New VendorControllerService(Panel.AgencyData()).GetClaimErrorCodes(False, "ARD5", "04", "TRXN")
            Assert.Equal("Duplicate", combo.Text)
            ' A Date of tick 0 shows as empty and leaves OrigDate unchanged.
            picker.Value = New Date(0)
            Assert.Null(picker.NullableValue)
            Assert.Equal(Date.Today, adjustment.OrigDate.Value)
            ' Setting Value through the base DateTimePicker, as a user's pick does, writes to the
            ' adjustment.
            CType(picker, DateTimePicker).Value = New Date(2026, 3, 4)
            Assert.Equal(New Date(2026, 3, 4), adjustment.OrigDate.Value)
            combo.NullableValue = ""
            Assert.Equal(-1, combo.SelectedIndex)
            combo.SelectedIndex = 1
            ' Setting SelectedIndex in code raises no SelectionChangeCommitted, so it is invoked
            ' by reflection; only then is A09 written.
            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(combo, {EventArgs.Empty})
            Assert.Equal("A09", adjustment.MRCCd)
        End Using
    End Sub

    <Fact>
    Public Sub ClaimErrorCodesFollowTableProgramTypeAndActiveFlag()
        Dim service As New VendorControllerService(Panel.AgencyData())
        ' True keeps active codes only, and the padded program "04  " matches.
        Assert.Equal({"A01"}, service.GetClaimErrorCodes(True, "ARD5", "04  ", "TRXN").Select(Function(c) c.CodeValue))
        ' False adds the inactive A09, "04" still matches the padded value, and an empty Type
        ' takes both TRXN and SUMM; W01 and the ARD4 D01 stay out.
        Assert.Equal({"A01", "A09", "S01"}, service.GetClaimErrorCodes(False, "ARD5", "04", "").Select(Function(c) c.CodeValue))
        Assert.Equal({"W01"}, service.GetClaimErrorCodes(True, "ARD5", "WIC ", "").Select(Function(c) c.CodeValue))
    End Sub

    <Fact>
    Public Sub RightsComeFromTheStaffPersonsUnitAccessAndPermissions()
        Dim users As New UserControllerService(Panel.AgencyData())
        Dim agency As New Guid("1a000000-0000-0000-0000-000000000001")
        Dim access As IUnitAccess = users.GetUnitAccess(Panel.Boss, "Adjustments", agency)
        Assert.True(access.CanAdd AndAlso access.CanEdit AndAlso access.CanDelete)
        ' Access is looked up per agency and unit, so the empty Guid and another unit both find
        ' nothing.
        Assert.Null(users.GetUnitAccess(Panel.Boss, "Adjustments", Guid.Empty))
        Assert.Null(users.GetUnitAccess(Panel.Boss, "Claims", agency))
        Assert.Equal(Level.Execute, users.GetExecutePermissionLevel(Panel.Boss, "EBT Vendor Adjustment Approval"))
        ' clerk has no Permission element, so the level is None.
        Assert.Equal(Level.None, users.GetExecutePermissionLevel(New Guid("5a000000-0000-0000-0000-000000000002"), "EBT Vendor Adjustment Approval"))
        Assert.Null(users.GetUserNameByStaffPersonID(Guid.NewGuid()))
    End Sub

    <Fact>
    Public Sub ErrorMessagesAreFreshCopies()
        Dim messages As New ErrorMessageService(Panel.AgencyData())
        ' Changing the returned message must not reach the next lookup, so each call has to hand
        ' out its own copy.
        messages.GetErrorMessage(5001).PublicErrorDc = "changed"
        Assert.Equal("{0} is required.", messages.GetErrorMessage(5001).PublicErrorDc)
    End Sub

End Class
