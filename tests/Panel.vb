Imports System.IO
Imports TALMEBEX.Infrastructure.Layout
Imports TALMEBEX.Shell
Imports TALMEBEX.VendorAdjustment

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The shell opened on a data file the test writes, as a staff member uses it.</summary>
Friend Class Panel
    Implements IDisposable

    ''' <summary>
    ''' Boss is the ID of the StaffPerson with UserID boss in AgencyData; tests compare the recorded
    ''' approver against it.
    ''' </summary>
    Public Shared ReadOnly Boss As New Guid("5a000000-0000-0000-0000-000000000001")
    ''' <summary>
    ''' Adj1 is the adjustment the ARF links to, so deleting it exercises the unlinking.
    ''' </summary>
    Public Shared ReadOnly Adj1 As New Guid("ad000000-0000-0000-0000-000000000001")
    Public Shared ReadOnly Adj2 As New Guid("ad000000-0000-0000-0000-000000000002")
    Public ReadOnly DataFile As String
    ''' <summary>
    ''' Each Open replaces Shell, so View, Navigator and Messages read the latest shell.
    ''' </summary>
    Public Shell As ShellForm

    ''' <param name="onlineEbt">The office's online-EBT setting; Nothing leaves it out.</param>
    Public Sub New(Optional ByVal user As String = "boss", Optional ByVal onlineEbt As String = "false", Optional ByVal dataFile As String = Nothing)
        ' Without a path a fresh temporary file is made and filled with AgencyData; a given path
        ' is opened as it stands.
        Me.DataFile = If(dataFile, Path.GetTempFileName())
        If dataFile Is Nothing Then AgencyData(onlineEbt).Save(Me.DataFile)
        Open(user)
    End Sub

    Public Sub Open(ByVal user As String)
        ' Open can run again on the same DataFile after a close, which is how saved changes are
        ' read back.
        Shell = New ShellForm(DataFile, user, Nothing)
        Shell.Show()
        ' DoEvents lets the queued load and layout messages run before a test inspects the
        ' controls.
        Application.DoEvents()
    End Sub

    ''' <summary>An office, three staff persons (all rights, no approval, nothing), codes, a message and a vendor.</summary>
    Public Shared Function AgencyData(Optional ByVal onlineEbt As String = "false") As XElement
        ' The same la value goes into UnitAccess and the Vendor, so the staff rights apply to this
        ' vendor's agency.
        Dim la As String = "1a000000-0000-0000-0000-000000000001"
        ' rights is embedded under two StaffPerson elements; LINQ to XML copies an element that
        ' already has a parent, so each gets its own.
        Dim rights = <UnitAccess Unit="Adjustments" LA_ID=<%= la %> CanAdd="true" CanEdit="true" CanDelete="true"/>
        Dim office = <Office IsEbtFoodDelivery="true"/>
        ' Leaving the attribute out, rather than writing it empty, is what the Nothing row of the
        ' online theory relies on.
        If onlineEbt IsNot Nothing Then office.SetAttributeValue("IsOnlineEBT", onlineEbt)
        ' The codes span two tables, two programs, both types and one inactive entry; the
        ' adjustments span unapproved Summary and Transaction, approved and sent.
        Dim data =
            <AgencyData>
                <%= office %>
                <StaffPerson ID=<%= Boss %> UserID="boss"><%= rights %><Permission Name="EBT Vendor Adjustment Approval" Level="Execute"/></StaffPerson>
                <StaffPerson ID="5a000000-0000-0000-0000-000000000002" UserID="clerk"><%= rights %></StaffPerson>
                <StaffPerson ID="5a000000-0000-0000-0000-000000000003" UserID="guest"/>
                <ClaimErrorCode Table="ARD5" Program="04  " Type="TRXN" CodeValue="A01" Description="Duplicate" Active="true"/>
                <ClaimErrorCode Table="ARD5" Program="04  " Type="TRXN" CodeValue="A09" Description="Retired" Active="false"/>
                <ClaimErrorCode Table="ARD5" Program="04  " Type="SUMM" CodeValue="S01" Description="Summary" Active="true"/>
                <ClaimErrorCode Table="ARD5" Program="WIC " Type="SUMM" CodeValue="W01" Description="Online" Active="true"/>
                <ClaimErrorCode Table="ARD4" Program="04  " Type="TRXN" CodeValue="D01" Description="Purchase" Active="true"/>
                <ErrorMessage ID="5001" Text="{0} is required."/>
                <Vendor ID="7e000000-0000-0000-0000-000000000001" LA_ID=<%= la %>>
                    <Adjustment ID=<%= Adj1 %> Description="First" ApprovedIn="False" AdjAmount="100" Type="True" AdjustmentType="True" PaymentEffectiveDt="2026-11-20" ModifiedUserName="clerk">
                        <ARFD5 FileNm="F1" AdjustAmt="30"/><ARFD5 FileNm="F2" AdjustAmt="20"/>
                    </Adjustment>
                    <Adjustment ID=<%= Adj2 %> Description="Second" ApprovedIn="False" AdjAmount="42.5" Type="False" AdjustmentType="False" MRCCd="A01" CardNr="5077123412341234" OrigMRCCd="D01" OrigSysTraceAuditNr="445566" OrigDtTime="10/28/2026 14:30:00" OrigAcqInstId="12345678901" PaymentEffectiveDt="2026-11-25"/>
                    <Adjustment ID="ad000000-0000-0000-0000-000000000003" Description="Approved" ApprovedIn="True" ApprovedStfpID=<%= Boss %> AdjAmount="80" Type="True" AdjustmentType="True" PaymentEffectiveDt="2026-10-15"/>
                    <Adjustment ID="ad000000-0000-0000-0000-000000000004" Description="Sent" ApprovedIn="True" ApprovedStfpID=<%= Boss %> SentDt="2026-09-10" AdjAmount="15" Type="True" AdjustmentType="False"/>
                    <ARF ID="af000000-0000-0000-0000-000000000001" VendorAdj_ID=<%= Adj1 %>>
                        <ARFD4 ID="d4000000-0000-0000-0000-000000000001" IncludeVenAdjIn="True"/>
                        <ARFD4 ID="d4000000-0000-0000-0000-000000000002" IncludeVenAdjIn="False"/>
                    </ARF>
                </Vendor>
            </AgencyData>
        Return data
    End Function

    Public ReadOnly Property View As VendorAdjustment
        Get
            Return Shell.Panel
        End Get
    End Property

    Public ReadOnly Property Navigator As NavigatorUserControl
        Get
            ' Single throws unless the view holds exactly one navigator among its direct controls.
            Return View.Controls.OfType(Of NavigatorUserControl)().Single()
        End Get
    End Property

    Public ReadOnly Property Messages As String()
        Get
            ' GetItemText yields the text the list box shows for each item.
            Return Shell.lstMessages.Items.Cast(Of Object).Select(Function(m) Shell.lstMessages.GetItemText(m)).ToArray()
        End Get
    End Property

    Public Sub Click(ByVal target As Object)
        ' target is Object, so PerformClick binds late and serves buttons and radio buttons alike;
        ' DoEvents then runs what the click queued.
        target.PerformClick()
        Application.DoEvents()
    End Sub

    Public Sub ClickShell(ByVal caption As String)
        ' The shell's buttons sit in its one FlowLayoutPanel and are found by exact caption.
        Click(Shell.Controls.OfType(Of FlowLayoutPanel).Single().Controls.Cast(Of Control).Single(Function(b) b.Text = caption))
    End Sub

    ''' <summary>Shows the adjustment of that description in the navigator.</summary>
    Public Sub [GoTo](ByVal description As String)
        ' FindStringExact returns -1 for an unknown description, which clears the selection.
        Navigator.cboNavigator.SelectedIndex = Navigator.cboNavigator.FindStringExact(description)
        Application.DoEvents()
    End Sub

    ''' <summary>Types into a text box and leaves it, as the user does.</summary>
    Public Sub Type(ByVal box As TextBox, ByVal text As String)
        box.Focus()
        box.Text = text
        ' Focus then moves to another box so the edited one is left and its value written back;
        ' the comment box hands focus to the description.
        If box Is View.txtCommentValue Then View.txtDescription.Focus() Else View.txtCommentValue.Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>Fills the fields a Summary adjustment needs, as the user does.</summary>
    Public Sub FillSummary(ByVal description As String)
        Type(View.txtDescription, description)
        Type(View.txtAmountValue, "12.50")
        ' The first option of each YesNo group is picked, which sets Type to True.
        Click(View.rdoAdjustmentType.Controls(0).Controls(0))
        Click(View.rdoType.Controls(0).Controls(0))
        PickDate(View.dtePayment, New Date(2026, 12, 1))
    End Sub

    ''' <summary>Picks a date in the calendar (the picker's own Value, not the designer's).</summary>
    Public Sub PickDate(ByVal picker As DateTimePicker, ByVal value As Date)
        picker.Value = value
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The check skips a shell a test has already closed.
        If Not Shell.IsDisposed Then Shell.Close()
        File.Delete(DataFile)
    End Sub
End Class
