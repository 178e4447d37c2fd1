''' <summary>One test a job of the Adjustments panel, through the shell as a staff member uses it.</summary>
Public Class JobTests

    <Fact>
    Public Sub OpensWithUnapprovedAdjustmentsBalancesAndOfflineLayout()
        ' Each test opens its own Panel in a Using block, so the shell is closed and the temporary
        ' data file deleted even when an assertion fails.
        Using panel As New Panel()
            Dim view = panel.View
            Assert.Equal("Ready", panel.Shell.lblStatus.Text)
            ' The default filter lists First and Second, the two adjustments in the data file
            ' whose ApprovedIn is False.
            Assert.Equal({"First", "Second"}, view.CurrentVendor.FilteredVendorAdj.Select(Function(a) a.Description))
            ' The expected 70 and 50 equal First's AdjAmount of 100 less its ARFD5 AdjustAmt of
            ' 30, then less 20, taken in file order.
            Assert.Equal(New Object() {70D, 50D}, view.grdARD5Records.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value))
            ' The third adjustment in file order carries only ApprovedStfpID, so the name expected
            ' here must come from the UserID of the StaffPerson with that ID.
            Assert.Equal("boss", view.CurrentVendor.cVendorAdjustmentList(2).ApprovedStaffPerson)
            ' Of the five ClaimErrorCode rows, A01 is the only one that is ARD5, program "04  ",
            ' TRXN and active, so the retired A09 must not be offered.
            Assert.Equal({"Duplicate"}, view.cboMRCCode.Items.Cast(Of Object).Select(Function(i) view.cboMRCCode.GetItemText(i)))
            ' D01 is the only ARD4 code in the data, so the original MRC list holds one entry.
            Assert.Equal(1, view.cboOrigMRCCode.Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' The third row leaves the IsOnlineEBT attribute out of the data file, and the panel must
    ''' treat that the same as "false".
    ''' </summary>
    <Theory>
    <InlineData("true", True)>
    <InlineData("false", False)>
    <InlineData(Nothing, False)>
    Public Sub OpensTheOnlineOrOfflineLayoutByTheOfficeSetting(ByVal onlineEbt As String, ByVal online As Boolean)
        Using panel As New Panel(onlineEbt:=onlineEbt)
            Dim view = panel.View
            Assert.Equal("Ready", panel.Shell.lblStatus.Text)
            Assert.Equal(70D, view.grdARD5Records.Rows(0).Cells(2).Value)
            Assert.Equal(Not online, view.grpOriginalData.Visible)
            Assert.Equal(Not online, view.txtPANValue.Visible)
            Assert.Equal(online, view.lblPayment.Visible)
            Assert.Equal(If(online, "Payor", "Memo (to Vendor)"), view.lblMemo.Text)
            ' Online, the first MRC entry is Online, the one active ARD5 code of program "WIC ";
            ' offline it is Duplicate, as in the test above.
            Assert.Equal(If(online, "Online", "Duplicate"), view.cboMRCCode.GetItemText(view.cboMRCCode.Items(0)))
        End Using
    End Sub

    <Fact>
    Public Sub FiltersApprovedAndSentWithTheirRights()
        Using panel As New Panel()
            Dim view = panel.View
            panel.Click(view.rdoApproved)
            Assert.Equal({"Approved"}, view.CurrentVendor.FilteredVendorAdj.Select(Function(a) a.Description))
            Assert.True(panel.Navigator.btnEdit.Enabled AndAlso panel.Navigator.btnDelete.Enabled)
            ' A sent adjustment can still be edited but no longer deleted, even by boss, who holds
            ' every unit right.
            panel.Click(view.rdoSent)
            Assert.Equal({"Sent"}, view.CurrentVendor.FilteredVendorAdj.Select(Function(a) a.Description))
            Assert.True(panel.Navigator.btnEdit.Enabled)
            Assert.False(panel.Navigator.btnDelete.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AddsANewAdjustmentWithTheOfficeFlagsToTheVendorsList()
        Using panel As New Panel()
            Dim view = panel.View
            ' Adding from the Approved filter must switch back to Unapproved, and the new
            ' adjustment joins the vendor's list before any save.
            panel.Click(view.rdoApproved)
            panel.Click(panel.Navigator.btnAdd)
            Assert.True(view.rdoUnapproved.Checked)
            Assert.True(view.CurrentVendorAdj.isNew)
            Assert.Contains(view.CurrentVendorAdj, view.CurrentVendor.cVendorAdjustmentList)
            Assert.False(view.txtDescription.ReadOnly)
            ' An EBT food-delivery office offline: the payment date and the Type are asked for.
            Assert.Contains("Payment Effective Date is required.", panel.Messages)
            Assert.Contains("Type is required.", panel.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub EditsASentAdjustmentOnlyInCommentAndManualCloseDate()
        Using panel As New Panel()
            Dim view = panel.View
            panel.Click(view.rdoSent)
            panel.Click(panel.Navigator.btnEdit)
            Assert.True(view.txtDescription.ReadOnly)
            Assert.True(view.txtAmountValue.ReadOnly)
            Assert.False(view.txtCommentValue.ReadOnly)
            Assert.False(view.dtmManualCloseDt.ReadOnly)
            ' Type leaves the box afterwards, which lets the edited text reach the adjustment.
            panel.Type(view.txtCommentValue, "Called the vendor")
            Assert.Equal("Called the vendor", view.CurrentVendorAdj.Comment)
        End Using
    End Sub

    <Fact>
    Public Sub SwitchesTypeBetweenSummaryAndTransaction()
        Using panel As New Panel()
            Dim view = panel.View
            ' Second is the Transaction adjustment with a card number and original codes, so
            ' switching its Type shows what gets cleared.
            panel.GoTo("Second")
            panel.Click(panel.Navigator.btnEdit)
            Assert.Equal(Color.Red, view.lblPAN.ForeColor)
            Assert.False(view.txtPANValue.ReadOnly)
            ' The first option sets Type to True, which clears the card number and original MRC
            ' code in the adjustment and on screen and makes PAN read-only.
            panel.Click(view.rdoType.Controls(0).Controls(0))
            Dim adjustment = view.CurrentVendorAdj
            Assert.True(adjustment.Type)
            Assert.Null(adjustment.CardNr)
            Assert.Equal("", adjustment.OrigMRCCd)
            Assert.Equal("", view.txtPANValue.Text)
            Assert.Equal(-1, view.cboOrigMRCCode.SelectedIndex)
            Assert.True(view.txtPANValue.ReadOnly)
            Assert.Equal(SystemColors.ControlText, view.lblPAN.ForeColor)
            ' Switching back does not restore the cleared PAN, so validation now asks for it.
            panel.Click(view.rdoType.Controls(0).Controls(1))
            Assert.False(adjustment.Type)
            Assert.Equal(Color.Red, view.lblPAN.ForeColor)
            Assert.Contains("PAN is required.", panel.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ApprovesAndUnapprovesWithTheSignedInStaffPerson()
        Using panel As New Panel()
            Dim view = panel.View
            panel.Click(panel.Navigator.btnEdit)
            ' Setting CheckState in code raises no click; typing into the comment box afterwards
            ' moves focus and pumps messages so the change reaches the adjustment.
            view.chkApprove.CheckState = CheckState.Checked
            panel.Type(view.txtCommentValue, "")
            Assert.True(view.CurrentVendorAdj.ApprovedIn)
            Assert.Equal(Panel.Boss, view.CurrentVendorAdj.ApprovedStfpID)
            Assert.Equal("boss", view.lblApprovedByValue.Text)
            view.chkApprove.CheckState = CheckState.Unchecked
            ' No focus change follows here, so DoEvents alone must let unchecking clear the
            ' approver ID and name.
            Application.DoEvents()
            Assert.Null(view.CurrentVendorAdj.ApprovedStfpID)
            Assert.Equal("", view.CurrentVendorAdj.ApprovedStaffPerson)
        End Using
    End Sub

    <Fact>
    Public Sub ValidatesWithNumberedMessagesAndHoldsNavigationUntilValid()
        Using panel As New Panel()
            Dim view = panel.View
            ' A new, empty adjustment fails validation at once, and while it is invalid the
            ' navigator and the filter radio buttons stay disabled.
            panel.Click(panel.Navigator.btnAdd)
            Assert.Contains("Description is required.", panel.Messages)
            Assert.False(panel.Navigator.EnableNavigation)
            Assert.False(view.rdoApproved.Enabled)
            panel.ClickShell("Save")
            Assert.Equal("Correct the errors before saving.", panel.Shell.lblStatus.Text)
            panel.Type(view.txtDescription, "Refund")
            Assert.DoesNotContain("Description is required.", panel.Messages)
            ' FillSummary supplies the remaining Summary fields for this offline EBT office, so
            ' the messages empty and navigation returns.
            panel.FillSummary("Refund")
            Assert.Empty(panel.Messages)
            Assert.True(panel.Navigator.EnableNavigation)
            Assert.True(view.rdoApproved.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DeletesAfterConfirmationAndUnlinksTheArfRecords()
        Using panel As New Panel()
            Dim view = panel.View
            Dim first = view.CurrentVendorAdj
            Dim arf = view.CurrentVendor.cARFList(0)
            ' The answer is armed before the click because the confirmation box blocks
            ' PerformClick until one of its buttons is pressed.
            AnswerNextMessageBox("No")
            panel.Click(panel.Navigator.btnDelete)
            Assert.Contains(first, view.CurrentVendor.cVendorAdjustmentList)
            AnswerNextMessageBox("Yes")
            panel.Click(panel.Navigator.btnDelete)
            Assert.DoesNotContain(first, view.CurrentVendor.cVendorAdjustmentList)
            Assert.Contains(first, view.CurrentVendor.cVendorAdjustmentDeletedList)
            Assert.Equal("Second", view.CurrentVendorAdj.Description)
            ' The ARF linked to First loses its link; its ARFD4 row that was True becomes Nothing,
            ' while the False one stays False.
            Assert.Null(arf.VendorAdj_ID)
            Assert.Null(arf.cARFD4List(0).IncludeVenAdjIn)
            Assert.False(arf.cARFD4List(1).IncludeVenAdjIn)
        End Using
    End Sub

    <Fact>
    Public Sub SavesAddsChangesDeletesAndUnlinksForTheNextStart()
        ' A culture that writes the day before the month must not lose the edited date.
        Dim culture As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
        ' CurrentCulture belongs to the thread and the assembly disables parallel tests, so the
        ' shell sees en-GB and Finally restores the culture for later tests.
        Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            SaveAndReopen()
        Finally
            Globalization.CultureInfo.CurrentCulture = culture
        End Try
    End Sub

    Private Shared Sub SaveAndReopen()
        Using panel As New Panel()
            Dim view = panel.View
            AnswerNextMessageBox("Yes")
            panel.Click(panel.Navigator.btnDelete)
            panel.Click(panel.Navigator.btnAdd)
            panel.FillSummary("Third")
            panel.GoTo("Second")
            panel.Click(panel.Navigator.btnEdit)
            panel.Type(view.txtDescription, "Second, corrected")
            ' The file holds OrigDtTime 10/28/2026 14:30:00; picking 29 October must change the
            ' day and keep 14:30, as checked after reopening.
            panel.PickDate(view.dtmDate, New Date(2026, 10, 29))
            panel.ClickShell("Save")
            Assert.True(view.txtDescription.ReadOnly)
            panel.Shell.Close()
            ' Reopening as clerk on the same file reads back what Save wrote; the added adjustment
            ' comes last, after those kept in file order.
            panel.Open("clerk")
            Dim adjustments = panel.View.CurrentVendor.cVendorAdjustmentList
            Assert.Equal({"Second, corrected", "Approved", "Sent", "Third"}, adjustments.Select(Function(a) a.Description))
            Assert.Equal(New Date(2026, 10, 29, 14, 30, 0), adjustments(0).OrigDtTime.Value)
            ' ModifiedUserName is boss for the changed and the added adjustment, though clerk
            ' reads them back, and stays Nothing for the two left untouched.
            Assert.Equal({"boss", Nothing, Nothing, "boss"}, adjustments.Select(Function(a) a.ModifiedUserName))
            Assert.Null(panel.View.CurrentVendor.cARFList(0).VendorAdj_ID)
            Assert.Null(panel.View.CurrentVendor.cARFList(0).cARFD4List(0).IncludeVenAdjIn)
        End Using
    End Sub

    <Fact>
    Public Sub ClosesThePanel()
        Using panel As New Panel()
            ' Closing disposes the shell and clears the current adjustment; Panel.Dispose then
            ' skips closing it again.
            panel.ClickShell("Close")
            Assert.True(panel.Shell.IsDisposed)
            Assert.Null(panel.View.CurrentVendorAdj)
        End Using
    End Sub

    <Fact>
    Public Sub RightsFollowTheStaffPersonsAccessAndApprovalPermission()
        ' clerk has the same unit access as boss but lacks the approval permission, and on
        ' approved adjustments can neither edit nor delete.
        Using clerk As New Panel("clerk")
            Dim view = clerk.View
            Assert.True(clerk.Navigator.btnAdd.Enabled)
            clerk.Click(clerk.Navigator.btnEdit)
            Assert.False(view.chkApprove.Enabled)
            clerk.Click(view.rdoApproved)
            Assert.False(clerk.Navigator.btnEdit.Enabled)
            Assert.False(clerk.Navigator.btnDelete.Enabled)
        End Using
        ' guest has no UnitAccess at all, so adding and editing are both disabled.
        Using guest As New Panel("guest")
            Assert.False(guest.Navigator.btnAdd.Enabled)
            Assert.False(guest.Navigator.btnEdit.Enabled)
        End Using
    End Sub

    ''' <summary>Answers the next message box, as the user does.</summary>
    Private Shared Sub AnswerNextMessageBox(ByVal answer As String)
        ' A WinForms timer ticks on the UI thread whenever messages are pumped, including in a
        ' box's modal loop, so it can press a button while the click that opened the box still
        ' waits.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    ' Captions may carry an ampersand for the access key, so it is stripped before
                    ' comparing with the answer.
                    Dim yes = box.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer)
                    If yes IsNot Nothing Then
                        ' The timer is disposed first so it cannot tick again and answer a later
                        ' box.
                        timer.Dispose()
                        yes.PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

End Class
