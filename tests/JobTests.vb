''' <summary>One test a job of the Adjustments panel, through the shell as a staff member uses it.</summary>
Public Class JobTests

    <Fact>
    Public Sub OpensWithUnapprovedAdjustmentsBalancesAndOfflineLayout()
        Using panel As New Panel()
            Dim view = panel.View
            Assert.Equal("Ready", panel.Shell.lblStatus.Text)
            Assert.Equal({"First", "Second"}, view.CurrentVendor.FilteredVendorAdj.Select(Function(a) a.Description))
            Assert.Equal(New Object() {70D, 50D}, view.grdARD5Records.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value))
            Assert.Equal("boss", view.CurrentVendor.cVendorAdjustmentList(2).ApprovedStaffPerson)
            Assert.Equal({"Duplicate"}, view.cboMRCCode.Items.Cast(Of Object).Select(Function(i) view.cboMRCCode.GetItemText(i)))
            Assert.Equal(1, view.cboOrigMRCCode.Items.Count)
        End Using
    End Sub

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
            Assert.Equal(If(online, "Online", "Duplicate"), view.cboMRCCode.GetItemText(view.cboMRCCode.Items(0)))
        End Using
    End Sub

End Class
