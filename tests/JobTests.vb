''' <summary>One test a job of the Adjustments panel, through the shell as a staff member uses it.</summary>
Public Class JobTests

    <Fact>
    Public Sub OpensWithUnapprovedAdjustmentsBalancesAndOfflineLayout()
        Using panel As New Panel()
            Dim view = panel.View
            Assert.Equal("Ready", panel.Shell.lblStatus.Text)
            Assert.Equal({"First", "Second"}, view.CurrentVendor.FilteredVendorAdj.Select(Function(a) a.Description))
            Assert.Equal(New Decimal() {70, 50}, view.CurrentVendorAdj.cARFD5AdjustmentList.Select(Function(d) d.Balance))
            Assert.Equal({"Duplicate"}, view.cboMRCCode.Items.Cast(Of Object).Select(Function(i) view.cboMRCCode.GetItemText(i)))
            Assert.Equal(1, view.cboOrigMRCCode.Items.Count)
            Assert.True(view.grpOriginalData.Visible)
            Assert.Equal("Memo (to Vendor)", view.lblMemo.Text)
        End Using
    End Sub

End Class
